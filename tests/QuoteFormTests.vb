Public Class QuoteFormTests
    Private Shared ReadOnly QuoteMarkFile As String() = {"""Alpha quote""", "- Ann", "Talk is cheap", "- Bob", """Third one""", "- Cy"}

    ' frmQuote on a quote file of the test's own, with CRLF line ends.
    Private Class QuoteForm
        Inherits frmQuote

        Public Sub New(ByVal lines As String())
            fsQuotes = Path.GetTempFileName()
            File.WriteAllText(fsQuotes, String.Join(vbCrLf, lines) & vbCrLf)
        End Sub
    
    <Fact>
    Public Sub EditOpensTheQuoteFileWithNotepad()
        Dim stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
        Dim editor As String = Path.GetTempFileName()
        Dim opened As String = editor & ".opened"
        File.WriteAllText(editor, "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & editor).WaitForExit()
        Environment.SetEnvironmentVariable("VISUAL", editor)
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using form As New QuoteForm(QuoteMarkFile)
            form.mnuFileEdit.PerformClick()
            For wait As Integer = 1 To 100
                If File.Exists(opened) AndAlso File.ReadAllText(opened) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(form.fsQuotes, File.ReadAllText(opened).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub LabelsFollowTheWindowSizeBelowTheMenu()
        Using form As New QuoteForm(QuoteMarkFile)
            form.Show()
            form.ClientSize = New Drawing.Size(600, 300)
            Dim width As Integer = form.lblQuote.Width
            Dim top As Integer = form.lblAttribution.Top
            form.ClientSize = New Drawing.Size(700, 400)
            Assert.Equal(width + 100, form.lblQuote.Width)
            Assert.Equal(width + 100, form.lblAttribution.Width)
            Assert.Equal(top + 100, form.lblAttribution.Top)
            Assert.True(form.lblQuote.Top > form.MainMenu1.Bottom)
            Assert.Equal(form.lblAttribution.Top, form.lblQuote.Bottom)
        End Using
    End Sub
End Class

    ' Checks that the form shows quote n of the quote-mark file, titled with the count of 3.
    Private Shared Sub AssertShows(ByVal form As frmQuote, ByVal n As Integer)
        Assert.InRange(n, 1, 3)
        Assert.Equal("Quote # " & n & "/ 3", form.Text)
        Assert.Equal(QuoteMarkFile(2 * n - 2), form.lblQuote.Text.Trim())
        Assert.Equal(QuoteMarkFile(2 * n - 1), form.lblAttribution.Text.Trim())
    End Sub

    <Fact>
    Public Sub StartShowsAQuoteOfTheFile()
        Using form As New QuoteForm(QuoteMarkFile)
            form.Show()
            AssertShows(form, form.glngLastQuote)
        End Using
    End Sub

    <Fact>
    Public Sub RandomQuoteIsAlwaysOneOfTheFile()
        Using form As New QuoteForm(QuoteMarkFile)
            For draw As Integer = 1 To 20
                form.mnuFileRandomQuote.PerformClick()
                AssertShows(form, form.glngLastQuote)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub FirstPreviousNextLastWrapAround()
        Using form As New QuoteForm(QuoteMarkFile)
            form.Show()
            form.mnuFileLastNumericQuote.PerformClick()
            AssertShows(form, 3)
            form.mnuFileNextNumericQuote.PerformClick()
            AssertShows(form, 1)
            form.mnuFilePreviousNumericQuote.PerformClick()
            AssertShows(form, 3)
            form.mnuFileFirstNumericQuote.PerformClick()
            form.mnuFileNextNumericQuote.PerformClick()
            AssertShows(form, 2)
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsQuoteAndAuthorOnTheClipboard()
        Using form As New QuoteForm(QuoteMarkFile)
            form.Show()
            form.mnuFileFirstNumericQuote.PerformClick()
            form.mnuEditCopy.PerformClick()
            Assert.Equal(form.lblQuote.Text & vbNewLine & form.lblAttribution.Text, Clipboard.GetText())
            Assert.Contains("Alpha quote", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub EditOpensTheQuoteFileWithNotepad()
        Dim stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
        Dim editor As String = Path.GetTempFileName()
        Dim opened As String = editor & ".opened"
        File.WriteAllText(editor, "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & editor).WaitForExit()
        Environment.SetEnvironmentVariable("VISUAL", editor)
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using form As New QuoteForm(QuoteMarkFile)
            form.mnuFileEdit.PerformClick()
            For wait As Integer = 1 To 100
                If File.Exists(opened) AndAlso File.ReadAllText(opened) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(form.fsQuotes, File.ReadAllText(opened).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub LabelsFollowTheWindowSizeBelowTheMenu()
        Using form As New QuoteForm(QuoteMarkFile)
            form.Show()
            form.ClientSize = New Drawing.Size(600, 300)
            Dim width As Integer = form.lblQuote.Width
            Dim top As Integer = form.lblAttribution.Top
            form.ClientSize = New Drawing.Size(700, 400)
            Assert.Equal(width + 100, form.lblQuote.Width)
            Assert.Equal(width + 100, form.lblAttribution.Width)
            Assert.Equal(top + 100, form.lblAttribution.Top)
            Assert.True(form.lblQuote.Top > form.MainMenu1.Bottom)
            Assert.Equal(form.lblAttribution.Top, form.lblQuote.Bottom)
        End Using
    End Sub
End Class
