''' <summary>
''' Drives frmQuote through its menu items and its key, wheel and mouse events, then checks the
''' window caption and the two labels against a known list of three quotes. Each test builds a
''' QuoteForm, which writes a temporary quote file in one of two layouts (quote-then-author lines,
''' or percent-separated blocks) and sets fsQuotes to it. AssertShows is the shared check for a
''' quote number from 1 to 3. Steps within a test depend on their order, because the form keeps its
''' current quote and find position between calls.
''' </summary>
Public Class QuoteFormTests
    ' Each file holds three quotes; Shown(n - 1) is what the form shows of quote n: the quote, then
    ' its author.
    Private Shared ReadOnly QuoteMarkFile As String() = {"""Alpha quote""", "- Ann", "Talk is cheap", "- Bob", """Third one""", "- Cy"}
    ''' <summary>
    ''' Each entry joins quote and author with one space, as AssertShows joins the trimmed labels:
    ''' "Talk is cheap" and "- Bob" give "Talk is cheap - Bob".
    ''' </summary>
    Private Shared ReadOnly QuoteMarkShown As String() = {"""Alpha quote"" - Ann", "Talk is cheap - Bob", """Third one"" - Cy"}
    ''' <summary>
    ''' A "%" line opens and closes each block and there are no author lines, yet the file must
    ''' still count as three quotes.
    ''' </summary>
    Private Shared ReadOnly PercentFile As String() = {"%", "Alpha line one", "alpha two", "%", "Beta quote", "%", "Gamma quote", "%"}
    ''' <summary>
    ''' The lines of one block are expected joined by a single space; the final Trim in AssertShows
    ''' drops the space left by an empty author label.
    ''' </summary>
    Private Shared ReadOnly PercentShown As String() = {"Alpha line one alpha two", "Beta quote", "Gamma quote"}

    ' frmQuote on a quote file of the test's own, with CRLF line ends.
    Private Class QuoteForm
        Inherits frmQuote
        Public ReadOnly Shown As String()

        Public Sub New(Optional ByVal percent As Boolean = False)
            Shown = If(percent, PercentShown, QuoteMarkShown)
            ' The path is set after the frmQuote constructor has already run.
            fsQuotes = Path.GetTempFileName()
            ' The trailing CRLF ends the last line as well, so the closing "%" or author line is a
            ' complete line.
            File.WriteAllText(fsQuotes, String.Join(vbCrLf, If(percent, PercentFile, QuoteMarkFile)) & vbCrLf)
        End Sub

        ''' <summary>
        ''' These wrappers call the protected On* handlers directly, so events reach the form
        ''' without real input or focus.
        ''' </summary>
        Public Sub RaiseKeyUp(ByVal keyData As Keys)
            OnKeyUp(New KeyEventArgs(keyData))
        End Sub

        Public Sub RaiseKeyPress(ByVal key As Char)
            OnKeyPress(New KeyPressEventArgs(key))
        End Sub

        Public Sub RaiseMouseWheel(ByVal delta As Integer)
            ' A delta of 120 is one wheel notch, and negative values turn toward the user.
            OnMouseWheel(New MouseEventArgs(MouseButtons.None, 0, 20, 150, delta))
        End Sub

        Public Sub RaiseMouseUp(ByVal button As MouseButtons)
            OnMouseUp(New MouseEventArgs(button, 1, 20, 150, 0))
        End Sub
    End Class

    Private Shared Sub AssertShows(ByVal form As QuoteForm, ByVal n As Integer)
        Assert.InRange(n, 1, 3)
        ' The caption has no space before the slash: for n = 2 it must read "Quote # 2/ 3".
        Assert.Equal("Quote # " & n & "/ 3", form.Text)
        Assert.Equal(form.Shown(n - 1), (form.lblQuote.Text.Trim() & " " & form.lblAttribution.Text.Trim()).Trim())
    End Sub

    <Fact>
    Public Sub StartShowsAQuoteOfTheFile()
        Using form As New QuoteForm()
            form.Show()
            ' Reading glngLastQuote back accepts whichever quote the start chose, as long as the
            ' caption and labels agree with it.
            AssertShows(form, form.glngLastQuote)
        End Using
    End Sub

    <Fact>
    Public Sub RandomQuoteIsAlwaysOneOfTheFile()
        Using form As New QuoteForm()
            For draw As Integer = 1 To 20
                form.mnuFileRandomQuote.PerformClick()
                AssertShows(form, form.glngLastQuote)
            Next
        End Using
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub CountsTheQuotesAndStepsAroundThem(ByVal percent As Boolean)
        Using form As New QuoteForm(percent)
            form.Show()
            Assert.Equal(3, form.CountQuotesInFile())
            ' Numeric stepping wraps: Next after quote 3 gives 1, and Previous from quote 1 gives
            ' 3.
            form.mnuFileLastNumericQuote.PerformClick()
            AssertShows(form, 3)
            form.mnuFileNextNumericQuote.PerformClick()
            AssertShows(form, 1)
            form.mnuFilePreviousNumericQuote.PerformClick()
            AssertShows(form, 3)
            form.mnuFileFirstNumericQuote.PerformClick()
            form.mnuFilePreviousNumericQuote.PerformClick()
            AssertShows(form, 3)
            form.mnuFileFirstNumericQuote.PerformClick()
            form.mnuFileNextNumericQuote.PerformClick()
            AssertShows(form, 2)
        End Using
    End Sub

    ' As after the Find prompt: the text, a search from the top, then Find Next.
    <Theory>
    <InlineData(False, "T")>
    <InlineData(True, "quote")>
    Public Sub FindAndFindNextShowEachMatchWithItsNumber(ByVal percent As Boolean, ByVal text As String)
        Using form As New QuoteForm(percent)
            form.Show()
            ' Sets the state the Find prompt would leave, with position 1 meaning a search from
            ' the top. "T" first matches "Talk is cheap" and then "Third one"; "quote" first
            ' matches "Beta quote" and then "Gamma quote".
            form.gstrLastFindString = text
            form.glngLastFindPos = 1
            form.mnuFileFindNext.PerformClick()
            AssertShows(form, 2)
            form.mnuFileFindNext.PerformClick()
            AssertShows(form, 3)
        End Using
    End Sub

    <Fact>
    Public Sub F3FindsTheNextQuoteButNotWithAlt()
        Using form As New QuoteForm()
            form.Show()
            form.mnuFileFirstNumericQuote.PerformClick()
            form.gstrLastFindString = "T"
            form.glngLastFindPos = 1
            ' With Alt held, F3 must leave quote 1 shown; plain F3 then moves to the first match,
            ' quote 2.
            form.RaiseKeyUp(Keys.F3 Or Keys.Alt)
            AssertShows(form, 1)
            form.RaiseKeyUp(Keys.F3)
            AssertShows(form, 2)
        End Using
    End Sub

    <Fact>
    Public Sub WheelStepsBackAndForth()
        Using form As New QuoteForm()
            form.Show()
            form.mnuFileFirstNumericQuote.PerformClick()
            ' -120 steps forward from quote 1 to 2, and +120 steps back to 1.
            form.RaiseMouseWheel(-120)
            AssertShows(form, 2)
            form.RaiseMouseWheel(120)
            AssertShows(form, 1)
        End Using
    End Sub

    <Fact>
    Public Sub RightClickOpensTheFormMenu()
        Using form As New QuoteForm()
            form.Show()
            form.RaiseMouseUp(MouseButtons.Right)
            ' DoEvents lets the drop-down open before Visible is read.
            Application.DoEvents()
            Assert.True(form.mnuFormRightClick.DropDown.Visible)
            form.mnuFormRightClick.DropDown.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsQuoteAndAuthorOnTheClipboard()
        Using form As New QuoteForm()
            form.Show()
            form.mnuFileFirstNumericQuote.PerformClick()
            form.mnuEditCopy.PerformClick()
            ' The expected text is the untrimmed quote label, a newline, then the untrimmed
            ' attribution.
            Assert.Equal(form.lblQuote.Text & vbNewLine & form.lblAttribution.Text, Clipboard.GetText())
            Assert.Contains("Alpha quote", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub EditOpensTheQuoteFileWithNotepad()
        ' Four levels up from the test output folder is the stubs folder, which is put first on
        ' PATH below.
        Dim stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
        Dim editor As String = Path.GetTempFileName()
        Dim opened As String = editor & ".opened"
        ' The shell script writes its first argument into the .opened file; VISUAL points at it,
        ' and the test expects that argument to be fsQuotes.
        File.WriteAllText(editor, "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & editor).WaitForExit()
        Environment.SetEnvironmentVariable("VISUAL", editor)
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using form As New QuoteForm()
            form.mnuFileEdit.PerformClick()
            ' Polls up to 100 times at 100 ms, about ten seconds, because the editor runs as a
            ' separate process.
            For wait As Integer = 1 To 100
                If File.Exists(opened) AndAlso File.ReadAllText(opened) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(form.fsQuotes, File.ReadAllText(opened).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub EscClosesTheWindow()
        Using form As New QuoteForm()
            form.Show()
            ' ChrW(27) is the Esc key.
            form.RaiseKeyPress(ChrW(27))
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub LabelsFollowTheWindowSizeBelowTheMenu()
        Using form As New QuoteForm()
            form.Show()
            form.ClientSize = New Drawing.Size(600, 300)
            Dim width As Integer = form.lblQuote.Width
            Dim top As Integer = form.lblAttribution.Top
            ' Growing the client area by 100 in each direction must widen both labels by 100 and
            ' move the attribution down by 100, with the attribution starting where the quote
            ' ends, below the menu.
            form.ClientSize = New Drawing.Size(700, 400)
            Assert.Equal(width + 100, form.lblQuote.Width)
            Assert.Equal(width + 100, form.lblAttribution.Width)
            Assert.Equal(top + 100, form.lblAttribution.Top)
            Assert.True(form.lblQuote.Top > form.MainMenu1.Bottom)
            Assert.Equal(form.lblAttribution.Top, form.lblQuote.Bottom)
        End Using
    End Sub
End Class
