' Shows quotations from a plain text file one at a time in a form. A quote can be chosen at
' random, by number, by stepping forward or back, or by text search, and clipboard text can be
' appended to the file. fsQuotes holds the file path and gIntFileType holds the layout that
' DetermineQuoteFileType detected; counting, fetching and searching each reopen the file and read
' it from the top with that layout, so DisplayQuote must set both before the others run. Every
' path ends in DisplayQuoteInWindow, which fills the two labels and the caption, enables Timer1
' and records glngLastQuote, from which next and previous step. Searches keep their place between
' calls in gstrLastFindString and glngLastFindPos.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmQuote
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Eight 16-bit fields in the order the kernel32 time calls fill them; the structure is passed
	''' ByRef, so its layout must stay as declared.
	''' </summary>
	Structure SYSTEMTIME
		Dim wYear As Short
		Dim wMonth As Short
		Dim wDayOfWeek As Short
		Dim wDay As Short
		Dim wHour As Short
		Dim wMinute As Short
		Dim wSecond As Short
		Dim wMilliseconds As Short
	End Structure
	
	''' <summary>
	''' Both calls fill the structure passed by reference, with local time and with UTC
	''' respectively.
	''' </summary>
	Declare Sub GetLocalTime Lib "kernel32" (ByRef lpSystemTime As SYSTEMTIME)
	Declare Sub GetSystemTime Lib "kernel32" (ByRef lpSystemTime As SYSTEMTIME)
	
	''' <summary>
	''' Codes stored in gIntFileType. Only the percent and quote-mark codes have cases in
	''' GetSelectedQuoteFromFile and FindQuote; under any other code those read to the end of the
	''' file and return no text.
	''' </summary>
	Public Const cintUnknownDelimited As Short = 0
	Public Const cintPercentDelimited As Short = 1
	Public Const cintQuoteMarkDelimited As Short = 2
	Public Const cintBlankLineDelimited As Short = 3
	
	''' <summary>
	''' Path of the quote file; empty until GetStartupQuoteFile fills in the default. It also names
	''' the backup written by paste and the file opened in Notepad.
	''' </summary>
	Public fsQuotes As String
	''' <summary>
	''' Layout code from DetermineQuoteFileType; only DisplayQuote refreshes it, so other navigation
	''' uses the layout found at the last random draw.
	''' </summary>
	Public gIntFileType As Short
	''' <summary>
	''' Text of the last search; it is the find prompt's default, and while it is empty F3 and Find
	''' Next just beep.
	''' </summary>
	Public gstrLastFindString As String
	''' <summary>
	''' File position from Seek after the last match; only a quote ending beyond it can match next.
	''' It is reset to 1 for a new search and after a failed one.
	''' </summary>
	Public glngLastFindPos As Integer
    ''' <summary>
    ''' Number of the quote on screen, set by DisplayQuoteInWindow and 0 until the first display;
    ''' next, previous and by-number start from it.
    ''' </summary>
    Public glngLastQuote As Integer
	
    ''' <summary>
    ''' Redetects the file's layout on each call, so edits made to the file while the program runs
    ''' are picked up at the next random quote.
    ''' </summary>
    Public Sub DisplayQuote()
        Dim qc As Integer
        Dim qmax As Integer
        Dim strline1, strline2 As String

        strline1 = ""
        strline2 = ""

        ' The path must exist before the layout is detected, and the layout before counting, since
        ' CountQuotes and CountQuotesInFile both test gIntFileType.
        GetStartupQuoteFile()
        DetermineQuoteFileType()

        qmax = CountQuotesInFile()

        If qmax > 0 Then
            'repeat until qc is non-0
            'can happen when first QuoteNum is a label (below first quote)
            qc = 0
            Do While qc = 0
                ' GetRandomQuoteNumber gives 1 to qmax here, so the first draw ends the loop.
                qc = GetRandomQuoteNumber(qmax)
            Loop
            GetSelectedQuoteFromFile(qc, strline1, strline2)
            DisplayQuoteInWindow(Me, qc, qmax, strline1, strline2)
        Else
            ' End stops the whole application, not just this form.
            MsgBox("No quotes present in file!" & vbNewLine & vbNewLine & fsQuotes, _
                   MsgBoxStyle.Critical)
            End
        End If

    End Sub
	
    Private Sub frmQuote_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Keys.Escape is 27 and Keys.Tab is 9, the same as the character codes of Esc and Tab, so
        ' the Case values below match the typed characters.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Select Case KeyAscii
            Case System.Windows.Forms.Keys.Escape 'Esc
                Me.Close()

            Case System.Windows.Forms.Keys.Tab 'tab
                mnuFileNextNumericQuote_Click(mnuFileNextNumericQuote, New System.EventArgs())

            Case Else

        End Select

        ' KeyAscii is not changed above, so the typed character passes on unchanged.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
	
    Private Sub frmQuote_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' MouseButtons.Left, Right and Middle are &H100000, &H200000 and &H400000, so integer
        ' division by &H100000 gives 1, 2 and 4. The extra buttons give 8 and 16 and fall to Case
        ' Else, drawing a random quote; a left click on the form itself does nothing.
        Dim Button As Short = eventArgs.Button \ &H100000
        Select Case Button
            Case 1
            'left click
            Case 2
            'right click
                ' The menu's item stays hidden in the menu bar, so its drop-down is shown on its own.
                mnuFormRightClick.DropDown.OwnerItem = Nothing
                ' eventArgs.Location is in the form's client coordinates, so the menu opens where
                ' the button was released.
                mnuFormRightClick.DropDown.Show(Me, eventArgs.Location)
            Case 4
            'middle click
                DisplayQuote()
            Case Else
                DisplayQuote()

        End Select
    End Sub
	'UPGRADE_WARNING: Event Form.DragDrop has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    Private Sub Form_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef X As Single, ByRef Y As Single)
        ' Text dragged from a TextBox goes through the clipboard into the paste handler, which
        ' still asks before appending it to the file.
        If TypeOf Source Is System.Windows.Forms.TextBox Then
            My.Computer.Clipboard.SetText(Source.Text)
            mnuEditPaste_Click(mnuEditPaste, New System.EventArgs())
        Else
            Beep()
            MsgBox("Incorrect data type; can only drag-and-drop text into Quotes window.", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Quotes")
        End If
    End Sub

    Private Sub frmQuote_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The high word of KeyData holds the modifiers, with Shift &H10000, Control &H20000 and
        ' Alt &H40000, so dividing by &H10000 leaves bits 1, 2 and 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim ctrl As Short
        Dim alt As Short

        ' CShort(True) is -1 and CShort(False) is 0, so Not alt below is True only when Alt is up.
        ctrl = CShort((Shift And 2) > 0)
        alt = CShort((Shift And 4) > 0)

        Select Case KeyCode

            Case System.Windows.Forms.Keys.F3 'f3 key
                If Not alt Then
                    FindNextQuote()
                End If

            Case System.Windows.Forms.Keys.F5 'F5 key
                If alt Then
                    ' Alt+F5 only repaints the form and reads nothing from the file.
                    Refresh()
                Else
                    DisplayQuote()
                End If

            Case System.Windows.Forms.Keys.Space 'space
                DisplayQuote()

            Case System.Windows.Forms.Keys.Q 'q key
                ' Ctrl+Q ends the application at once.
                If ctrl Then End

            ' With no modifier, CShort(Shift = 0) is -1, with all bits set, so the And leaves the
            ' key code and the case matches. With Shift held, Shift is 1 and the mask is 0, so
            ' PageUp (33) is compared with 33 And 0 = 0 and falls through.
            Case System.Windows.Forms.Keys.Prior And CShort(Shift = 0) 'page up
                mnuFilePreviousNumericQuote_Click(mnuFilePreviousNumericQuote, New System.EventArgs())

            Case System.Windows.Forms.Keys.Next And CShort(Shift = 0) 'page down
                mnuFileNextNumericQuote_Click(mnuFileNextNumericQuote, New System.EventArgs())

            Case System.Windows.Forms.Keys.End And CShort(Shift = 0) 'end
                mnuFileLastNumericQuote_Click(mnuFileLastNumericQuote, New System.EventArgs())

            Case System.Windows.Forms.Keys.Home And CShort(Shift = 0) 'home
                mnuFileFirstNumericQuote_Click(mnuFileFirstNumericQuote, New System.EventArgs())

            Case System.Windows.Forms.Keys.Left And CShort(Shift = 0) 'left
                mnuFilePreviousNumericQuote_Click(mnuFilePreviousNumericQuote, New System.EventArgs())

            ' Up jumps to the first quote and Down to the last, while Left and Right step by one.
            Case System.Windows.Forms.Keys.Up And CShort(Shift = 0) 'up
                mnuFileFirstNumericQuote_Click(mnuFileFirstNumericQuote, New System.EventArgs())

            Case System.Windows.Forms.Keys.Right And CShort(Shift = 0) 'right
                mnuFileNextNumericQuote_Click(mnuFileNextNumericQuote, New System.EventArgs())

            Case System.Windows.Forms.Keys.Down And CShort(Shift = 0) 'down
                mnuFileLastNumericQuote_Click(mnuFileLastNumericQuote, New System.EventArgs())

            Case System.Windows.Forms.Keys.Insert And CShort(Shift = 0)
                mnuEditPaste_Click(mnuEditPaste, New System.EventArgs())

            Case System.Windows.Forms.Keys.Delete And CShort(Shift = 0)
                CopyQuoteToClipboard()

        End Select

    End Sub

    Private Sub frmQuote_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Showing the window first puts it on screen before DisplayQuote reads the file and
        ' perhaps raises a message box.
        Show()
        DisplayQuote()
    End Sub
	
    Private Sub lblAttribution_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblAttribution.Click

    End Sub

    ''' <summary>
    ''' A left click on the attribution draws a random quote; a right click opens the find prompt
    ''' with the attribution text.
    ''' </summary>
    Private Sub lblAttribution_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAttribution.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Select Case Button
            Case 1
            'left click
                DisplayQuote()

            Case 2
            'right click
                gstrLastFindString = Trim(lblAttribution.Text)
                ' The search restarts from the top, and the attribution text, without the padding
                ' that DisplayQuoteInWindow adds, becomes the prompt's default.
                glngLastFindPos = 1
                FindQuotePrompt()

            Case 4
            'middle click
        End Select
    End Sub
	'UPGRADE_WARNING: Event lblAttribution.DragDrop has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    Private Sub lblAttribution_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef X As Single, ByRef Y As Single)

    End Sub
	
    Private Sub lblQuote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblQuote.Click

    End Sub

    Private Sub lblQuote_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblQuote.DoubleClick

    End Sub
	'UPGRADE_WARNING: Event lblQuote.DragDrop has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    Private Sub lblQuote_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef X As Single, ByRef Y As Single)

    End Sub

    ''' <summary>
    ''' A left click on the quote draws a random quote; other buttons do nothing.
    ''' </summary>
    Private Sub lblQuote_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblQuote.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Select Case Button
            Case 1
            'left click
                DisplayQuote()
            Case 2
            'right click
            Case 4
            'middle click
        End Select
    End Sub

    ''' <summary>
    ''' Relies on the file path and layout set by the last DisplayQuote; with no quotes it only
    ''' beeps.
    ''' </summary>
    Public Sub mnuFileFirstNumericQuote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileFirstNumericQuote.Click
        Dim qmax As Integer
        Dim strLine1, strLine2 As String

        strLine1 = ""
        strLine2 = ""

        qmax = CountQuotesInFile()
        If qmax > 0 Then
            GetSelectedQuoteFromFile(1, strLine1, strLine2)
            DisplayQuoteInWindow(Me, 1, qmax, strLine1, strLine2)
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the first-quote handler, using quote number qmax.
    ''' </summary>
    Public Sub mnuFileLastNumericQuote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileLastNumericQuote.Click
        Dim qmax As Integer
        Dim strLine1, strLine2 As String

        strLine1 = ""
        strLine2 = ""


        qmax = CountQuotesInFile()
        If qmax > 0 Then
            GetSelectedQuoteFromFile(qmax, strLine1, strLine2)
            DisplayQuoteInWindow(Me, qmax, qmax, strLine1, strLine2)
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Wraps past the end: with 10 quotes and quote 10 shown, qc is 11, above the count, so quote 1
    ''' follows. With no quotes, qc is 1, nothing is read, and DisplayQuoteInWindow shows its
    ''' file-empty message.
    ''' </summary>
    Public Sub mnuFileNextNumericQuote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNextNumericQuote.Click
        Dim QuoteCount As Integer
        Dim qc As Integer    'since last couldn't be found in file, re-count
        Dim strLine1, strLine2 As String

        strLine1 = ""
        strLine2 = ""

        QuoteCount = CountQuotesInFile()
        qc = glngLastQuote + 1
        If qc > QuoteCount Then qc = 1

        GetSelectedQuoteFromFile(qc, strLine1, strLine2)
        DisplayQuoteInWindow(Me, qc, QuoteCount, strLine1, strLine2)

    End Sub
	
    ''' <summary>
    ''' Wraps past the start: with quote 1 shown, qc is 0, so quote qmax follows. With qmax 0, qc
    ''' stays 0, GetSelectedQuoteFromFile reads nothing, and the file-empty message appears.
    ''' </summary>
    Public Sub mnuFilePreviousNumericQuote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePreviousNumericQuote.Click
        Dim qmax As Integer
        Dim strLine1, strLine2 As String
        Dim qc As Integer
        strLine1 = ""
        strLine2 = ""

        qmax = CountQuotesInFile()
        qc = glngLastQuote - 1
        If qc < 1 Then qc = qmax

        GetSelectedQuoteFromFile(qc, strLine1, strLine2)
        DisplayQuoteInWindow(Me, qc, qmax, strLine1, strLine2)

    End Sub
	
    ''' <summary>
    ''' The right-click Copy item goes through the Cut handler, which copies the same text as Copy
    ''' and removes nothing.
    ''' </summary>
    Public Sub mnuFormRightClickCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormRightClickCopy.Click
        mnuEditCut_Click(mnuEditCut, New System.EventArgs())
    End Sub

    Public Sub mnuFormRightClickPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormRightClickPaste.Click
        mnuEditPaste_Click(mnuEditPaste, New System.EventArgs())
    End Sub

    Public Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click
        CopyQuoteToClipboard()
    End Sub
    ''' <summary>
    ''' Copies the labels' text, not the file lines, so a short quote-mark quote keeps its leading
    ''' line break and the attribution keeps its two trailing spaces.
    ''' </summary>
    Private Sub CopyQuoteToClipboard()
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(lblQuote.Text & vbNewLine & lblAttribution.Text)
    End Sub

    Public Sub mnuEditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCut.Click
        CopyQuoteToClipboard()
    End Sub
	
    Public Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click
        ' Each confirmed paste saves the current file to fsQuotes & "_backup", appends the
        ' clipboard text between blank lines, recounts, and shows the last quote by number.
        Dim maxquotes As Integer
        Dim strline1, strline2 As String
        Dim MBReturn As Short
        Dim fsOldQuoteName As String
        Dim f1 As Short

        strline1 = ""
        strline2 = ""
        fsOldQuoteName = fsQuotes & "_backup"
        ' The file number is taken before the dialog, and the file is opened only on Yes.
        f1 = FreeFile
        MBReturn = MsgBox("Are you sure you want to add the quote:" & vbNewLine & vbNewLine & My.Computer.Clipboard.GetText & vbNewLine & vbNewLine & "to the quote database " & vbNewLine & vbNewLine & fsQuotes & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Paste quotation into quote database?")
        Select Case MBReturn
            Case MsgBoxResult.Yes
                On Error Resume Next
                ' Errors here are ignored, such as there being no backup yet on the first paste.
                Kill(fsOldQuoteName)
                On Error GoTo PasteError
                ' The copy is made before appending, so the backup holds the file as it was before
                ' this paste and replaces any earlier backup.
                FileCopy(fsQuotes, fsOldQuoteName)
                FileOpen(f1, fsQuotes, OpenMode.Append)
                ' The blank lines keep the new text apart from the last quote and from any later
                ' paste; in a quote-mark file blank lines are never counted.
                PrintLine(f1, "")
                PrintLine(f1, My.Computer.Clipboard.GetText)
                PrintLine(f1, "")
                FileClose(f1)
                ' The count is re-read from the file, so the number shown is that of the last
                ' quote after the append.
                maxquotes = CountQuotesInFile()
                GetSelectedQuoteFromFile(maxquotes, strline1, strline2)
                DisplayQuoteInWindow(Me, maxquotes, maxquotes, strline1, strline2)
            Case MsgBoxResult.No
            'just return, do nothing
            Case Else
                MsgBox("Unknown button pressed when pasting quote - contact programmer.", MsgBoxStyle.Critical, "Quotes ERROR!")
        End Select
' Reached both by falling out of the Select and by Resume from PasteError; FileClose runs under
' Resume Next, so any error in closing is ignored.
NormalExit:
        On Error Resume Next
        FileClose(f1)
        Exit Sub
PasteError:
        MsgBox("Unexpected error pasting quotation: #" & Err.Number & " - " & Err.Description, MsgBoxStyle.Critical, "Quotation paste ERROR!")
        Resume NormalExit

    End Sub

    Public Sub mnuEditPreferences_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPreferences.Click
        MsgBox("Feature not yet implemented.")
        Exit Sub
    End Sub
	
    ''' <summary>
    ''' Asks for a number, offering as the default the last quote shown, or the count when none has
    ''' been shown.
    ''' </summary>
    Public Sub mnuFileByNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileByNumber.Click
        Dim qc, qmax As Integer
        Dim strline1, strline2 As String
        Dim strInput As String

        strline1 = ""
        strline2 = ""


        On Error GoTo numberedquotebeep

        qmax = CountQuotesInFile()
        If glngLastQuote = 0 Then glngLastQuote = qmax

        strInput = InputBox("Enter quote number to display 1..." & Str(qmax), "Display quote by number", glngLastQuote)
        ' InputBox returns an empty string both for Cancel and for an empty entry.
        If strInput = "" Then Exit Sub 'cancel

        ' Val reads the leading number and gives 0 for text such as "abc"; 0 matches none of the
        ' cases below, so nothing happens. A fraction is rounded on assignment to the Integer, so
        ' "2.6" gives 3 and "2.5" gives 2. A value too large for an Integer raises an error that
        ' goes to numberedquotebeep.
        qc = Val(strInput)
        ' When qmax is 0, the range 1 To 0 is empty and any positive entry falls to Case Is >
        ' qmax.
        Select Case qc
            Case Is < 0
                MsgBox("Number must be in range 1 to " & Str(qmax), MsgBoxStyle.Critical, "Input error")
            Case 1 To qmax
                GetSelectedQuoteFromFile(qc, strline1, strline2)
                DisplayQuoteInWindow(Me, qc, qmax, strline1, strline2)
            Case Is > qmax
                MsgBox("Number must be in range 1 to " & Str(qmax), MsgBoxStyle.Critical, "Input error")
        End Select

numberedquoteexit:
        Exit Sub
numberedquotebeep:
        Beep()
        Resume numberedquoteexit

    End Sub
	
    Public Sub mnuFileEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileEdit.Click
        ' The path is wrapped in quote marks so that a folder name with spaces stays one argument.
        ' Shell does not wait, and changes saved in Notepad are read by the next count or draw.
        Shell("Notepad """ & fsQuotes & """", AppWinStyle.NormalFocus)
    End Sub
	
    Public Sub mnuFileFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileFind.Click
        FindQuotePrompt()
    End Sub
    ''' <summary>
    ''' Cancel or an empty entry leaves the previous search text and position as they were; new text
    ''' restarts the search at position 1.
    ''' </summary>
    Private Sub FindQuotePrompt()
        Dim strtofind As String

        strtofind = InputBox("Enter text for which to find a quote:", "Find quote", gstrLastFindString)
        If strtofind = "" Then
            Exit Sub
        Else
            gstrLastFindString = strtofind
            glngLastFindPos = 1
            FindNextQuote()
        End If
    End Sub

    ''' <summary>
    ''' Continues the current search from glngLastFindPos. After a failure the position goes back to
    ''' 1, so the next F3 searches from the top again.
    ''' </summary>
    Private Sub FindNextQuote()
        Dim errnum As Integer
        Dim qmax, qnumberfound As Integer
        Dim strline1 As String
        Dim strline2 As String

        strline1 = ""
        strline2 = ""

        If gstrLastFindString = "" Then
            Beep()
            Exit Sub
        End If

        ' FindQuote returns its code as an Object, which Option Strict Off converts to Integer
        ' here: 0 is found, 1 is not found, and any other value is a runtime error number.
        errnum = FindQuote(gstrLastFindString, glngLastFindPos, strline1, strline2, qnumberfound)
        Select Case errnum
            Case 0
                qmax = CountQuotesInFile()
                ' The count is read only to fill the caption; qnumberfound comes from the search.
                DisplayQuoteInWindow(Me, qnumberfound, qmax, strline1, strline2)
            Case 1
                MsgBox("No quote was found containing:" & vbNewLine & vbNewLine & gstrLastFindString, MsgBoxStyle.Exclamation, "Find failed!")
                glngLastFindPos = 1
            Case Else
                MsgBox("Unexpected error searching for quote: #" & Str(errnum) & vbNewLine & ErrorToString(errnum), MsgBoxStyle.Critical, "Find error!")

        End Select

    End Sub
	
    Public Sub mnuFileFindNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileFindNext.Click
        FindNextQuote()
    End Sub

    Private Sub frmQuote_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Any error during layout is skipped, and the labels keep whatever bounds they had.
        On Error Resume Next

        ' Places the attribution first, because the quote label's height below is taken from its
        ' Top. Margins are 100 twips, about 7 pixels at 96 DPI; the quote starts below the menu bar.
        lblAttribution.SetBounds(VB6.TwipsToPixelsX(100), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.ClientRectangle.Height) - VB6.PixelsToTwipsY(lblAttribution.Height) - 100), VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.ClientRectangle.Width) - 200), lblAttribution.Height)
        ' The arguments are evaluated before SetBounds moves the label, so the height uses the old
        ' lblQuote.Top; that Top stays the same from one resize to the next as long as the menu
        ' bar height does.
        lblQuote.SetBounds(VB6.TwipsToPixelsX(100), MainMenu1.Height + VB6.TwipsToPixelsY(100), VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.ClientRectangle.Width) - 200), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(lblAttribution.Top) - VB6.PixelsToTwipsY(lblQuote.Top)))

    End Sub

    Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click
        MsgBox("Feature not yet implemented")
        Exit Sub
    End Sub

    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        MsgBox("Feature not yet implemented.")

        Exit Sub
    End Sub
	
    Public Sub mnuFileQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileQuit.Click
        End
    End Sub
	
    Public Sub mnuFileRandomQuote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileRandomQuote.Click
        DisplayQuote()
    End Sub

    ''' <summary>
    ''' Shows Major.Minor.Revision; the Build part of the version is left out.
    ''' </summary>
    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click

        MsgBox(My.Application.Info.AssemblyName & vbNewLine & vbNewLine & _
               My.Application.Info.Title & vbNewLine & vbNewLine & _
               My.Application.Info.Copyright & vbNewLine & _
               vbNewLine & "Version " & My.Application.Info.Version.Major & "." & _
               My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision, MsgBoxStyle.Information)

    End Sub
	
    ''' <summary>
    ''' Each tick draws a new random quote, rereading the file. Every display enables the timer, so
    ''' it keeps running once the first quote is shown.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        DisplayQuote()
    End Sub
	
    Private Sub frmQuote_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        MouseWheelTurned(eventArgs.Button, eventArgs.Delta, eventArgs.X, eventArgs.Y)
    End Sub

	''' <summary>
	''' A Delta above 0, the wheel turned away from the user, steps back; 0 or below steps forward.
	''' Errors from either step are skipped.
	''' </summary>
	Public Sub MouseWheelTurned(ByVal MouseKeys As Integer, ByVal Rotation As Integer, ByVal Xpos As Integer, ByVal Ypos As Integer)
        On Error Resume Next
		If Rotation > 0 Then
            mnuFilePreviousNumericQuote_Click(mnuFilePreviousNumericQuote, New System.EventArgs())
        Else
            mnuFileNextNumericQuote_Click(mnuFileNextNumericQuote, New System.EventArgs())
        End If
    End Sub
	
	''' <summary>
	''' Returns the milliseconds part, 0 to 999, of the current UTC time.
	''' </summary>
	Public Function GetSystemMilliseconds() As Integer
		Dim st As SYSTEMTIME
		
		Call GetSystemTime(st)
		GetSystemMilliseconds = st.wMilliseconds
	End Function

    ''' <summary>
    ''' Opens the file under a new file number and reads every line to the end; a missing file
    ''' raises an error to the caller. The layout used is gIntFileType, whatever file fs names. In a
    ''' quote-mark file, the lines "Text", "- Author" and a blank line count 1; in a percent file,
    ''' the lines "%", "Text" and "%" count 2.
    ''' </summary>
    Public Function CountQuotes(ByRef fs As String) As Integer
        'takes filespec of any quote file, returns # of quotes in file
        Dim x As Short
        Dim sLine, FirstChar As String
        Dim y As Integer

        x = FreeFile()
        FileOpen(x, fs, OpenMode.Input)
        y = 0 'init count
        Do While Not EOF(x)
            sLine = LineInput(x)
            FirstChar = VB.Left(Trim(sLine), 1)
            ' Not binds tighter than And, and And binds tighter than Or. So a percent file counts
            ' only its "%" lines, and any other file every line whose first non-space character is
            ' anything but "-". Blank lines and "- author" lines are never counted.
            If FirstChar = "%" Or gIntFileType <> cintPercentDelimited And (FirstChar = """" Or Not (FirstChar = "-") And Not (FirstChar = "")) Then

                y = y + 1
            End If
        Loop

        FileClose(x)
        CountQuotes = y

    End Function

    ''' <summary>
    ''' Trims spaces from both ends, then drops every character whose code is below 32, so tabs and
    ''' line breaks vanish with nothing in their place: "a" &amp; vbTab &amp; "b" becomes "ab". The
    ''' argument is ByRef, so a caller's variable is left trimmed. An empty string gives an empty
    ''' string.
    ''' </summary>
    Public Function TrimWhitespace(ByRef strToCollapse As String) As String

        Dim Counter As Short
        Dim strChar As String
        Dim strReturned As String
        Dim strLenCountToCollapse As Short

        strReturned = ""
        strToCollapse = Trim(strToCollapse)

        strLenCountToCollapse = Len(strToCollapse)
        For Counter = 1 To strLenCountToCollapse
            strChar = Mid(strToCollapse, Counter, 1)
            If Asc(strChar) >= 32 Then
                strReturned = strReturned & strChar
            Else
            End If
        Next Counter

        TrimWhitespace = strReturned

    End Function

    ''' <summary>
    ''' A path already in fsQuotes is kept; only an empty one gets the default.
    ''' </summary>
    Public Sub GetStartupQuoteFile()
        If fsQuotes = "" Then
            GetDefaultQuoteFile()
        End If
    End Sub

    Public Sub GetDefaultQuoteFile()
        ' The default is a .txt file named after the assembly in the executable's folder, for
        ' example App.txt beside App.exe.
        fsQuotes = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".txt"
        Debug.Print("Using default quote file:" & fsQuotes)
        ' Dir with the ReadOnly attribute finds both normal and read-only files; an empty result
        ' means there is no file, and the program ends.
        If Dir(fsQuotes, FileAttribute.ReadOnly) = "" Then
            MsgBox("No quotes file found!" & vbNewLine & vbNewLine & fsQuotes, MsgBoxStyle.Critical)
            End
        End If

    End Sub

    ''' <summary>
    ''' Reads lines from the top until one decides the layout. A line that is only "%" means
    ''' percent, and a line starting with a quote mark or any other character means quote mark.
    ''' Blank lines, and lines starting with "%" followed by more text, decide nothing. A file
    ''' holding only such lines, or no lines at all, stays unknown.
    ''' </summary>
    Public Sub DetermineQuoteFileType()
        Dim f1 As Short
        Dim strline, firstchar As String

        'assume unknown to start
        gIntFileType = cintUnknownDelimited

        f1 = FreeFile()
        FileOpen(f1, fsQuotes, OpenMode.Input)
        ' Stops at end of file or as soon as the type is set, so reading ends at the first
        ' deciding line.
        Do While Not (EOF(f1) Or gIntFileType <> cintUnknownDelimited)
            strline = LineInput(f1)
            firstchar = VB.Left(Trim(strline), 1)
            If firstchar = "%" Then
                If Trim(strline) = "%" Then
                    gIntFileType = cintPercentDelimited
                Else
                    'first line starts with % - could be first quote
                End If
            ElseIf firstchar = """" Then
                gIntFileType = cintQuoteMarkDelimited
            ElseIf firstchar = "" Then
                'don't know yet
            Else
                'assume quote marks
                gIntFileType = cintQuoteMarkDelimited
            End If
        Loop
        FileClose(f1)

    End Sub

    ''' <summary>
    ''' The percent layout is set only after a "%" line is seen, so for the same file contents the
    ''' result is at least 0.
    ''' </summary>
    Public Function CountQuotesInFile() As Integer
        Dim numQuotes As Integer

        numQuotes = CountQuotes(fsQuotes)
        ' A percent file has one "%" line more than it has quotes.
        If gIntFileType = cintPercentDelimited Then numQuotes = numQuotes - 1

        CountQuotesInFile = numQuotes

    End Function

    ''' <summary>
    ''' With qmax 0 the result is not bounded by a count: at 10:20:30 it is 60 plus Int(Rnd * 30),
    ''' so 60 to 89. A negative qmax is treated as its absolute value. Each DatePart reads Now
    ''' again, so the parts can come from different seconds.
    ''' </summary>
    Public Function GetRandomQuoteNumber(ByRef qmax As Integer) As Integer
        If qmax = 0 Then
            GetRandomQuoteNumber = Int(DatePart(DateInterval.Second, Now) + DatePart(DateInterval.Minute, Now) + DatePart(DateInterval.Hour, Now) + Int(Rnd() * DatePart(DateInterval.Second, Now)))
        Else
            ' Worked example: qmax = 100 and Rnd gives 0.5, so the first part is 51. At 10:20:30
            ' the second part is 10 + 20 + 30 = 60. Abs(51 - 60) Mod 100 + 1 = 10; at 23:59:59,
            ' Abs(51 - 141) Mod 100 + 1 = 91. The result lies in 1 to qmax.
            GetRandomQuoteNumber = Math.Abs(Int(Rnd() * Math.Abs(qmax)) + 1 - Int(DatePart(DateInterval.Second, Now) + DatePart(DateInterval.Minute, Now) + DatePart(DateInterval.Hour, Now))) Mod Math.Abs(qmax) + 1
        End If
    End Function

    ''' <summary>
    ''' qn counts from 1 in the same way as CountQuotes. A qn of 0 skips the loop, and a qn above
    ''' the count reads to the end; both leave the two strings empty, which DisplayQuoteInWindow
    ''' shows as an empty file. In the percent layout the attribution stays empty.
    ''' </summary>
    Public Sub GetSelectedQuoteFromFile(ByRef qn As Integer, ByRef strline1 As String, ByRef strline2 As String)
        'retrieve actual quote # qn, unpruned, from file into strline1 and strline 2

        Dim f1 As Short
        Dim qc As Integer
        Dim strline, firstchar As String

        f1 = FreeFile()
        FileOpen(f1, fsQuotes, OpenMode.Input)

        qc = 0
        strline1 = ""
        strline2 = ""

        Do While Not (EOF(f1) Or qc = qn)
            strline = LineInput(f1)
            Select Case gIntFileType
                Case cintPercentDelimited
                    ' Each "%" line opens a quote. For the wanted quote, the lines up to the next
                    ' "%" are joined, each cleaned by TrimWhitespace and preceded by a line break,
                    ' and reading stops on that "%" line.
                    If VB.Left(Trim(strline), 1) = "%" Then
                        qc = qc + 1
                        If qc = qn Then
                            strline = LineInput(f1)
                            Do While Not (EOF(f1) Or VB.Left(Trim(strline), 1) = "%")
                                strline1 = strline1 & vbNewLine & TrimWhitespace(strline)
                                strline = LineInput(f1)
                            Loop
                        Else
                        End If
                    Else
                    End If
                Case cintQuoteMarkDelimited
                    firstchar = VB.Left(Trim(strline), 1)
                    ' Same rule as CountQuotes for this layout, so the numbers agree with the
                    ' count. The line after the wanted quote is taken as its attribution whatever
                    ' it holds.
                    If firstchar = """" Or Not (firstchar = "-") And Not (firstchar = "") Then
                        qc = qc + 1

                        If qc = qn Then
                            strline1 = strline
                            ' From here on errors are skipped, so reading past the last line
                            ' leaves strline2 empty.
                            On Error Resume Next
                            strline2 = LineInput(f1)
                        Else
                        End If
                    Else
                    End If

            End Select
        Loop

        FileClose(f1)

    End Sub

    ''' <summary>
    ''' The strings are ByRef, so the caller's variables hold the shown text afterwards. The labels
    ''' and the timer belong to this form; only the caption and the refresh use frm.
    ''' </summary>
    Public Sub DisplayQuoteInWindow(ByRef frm As System.Windows.Forms.Form, ByRef qc As Integer, ByRef qmax As Integer, ByRef strline1 As String, ByRef strline2 As String)
        If strline1 = "" Then
            ' Missing quote text is replaced by a message, with the file path as the attribution.
            strline1 = "No quotes found - file empty."
            strline2 = fsQuotes
        End If
        If strline2 = "" Then
            Select Case gIntFileType
                Case cintPercentDelimited
                'leave blank
                Case cintQuoteMarkDelimited
                    ' Only the quote-mark layout fills in a missing attribution; the percent
                    ' layout has none.
                    strline2 = "  - Unknown"
            End Select
        End If
        ' Str puts a space before a positive number, so quote 3 of 10 reads "Quote # 3/ 10".
        frm.Text = "Quote #" & Str(qc) & "/" & Str(qmax)
        ' The CR/LF pairs joined in for percent quotes become spaces, so their lines' words stay
        ' apart; then every character below code 32 is removed.
        strline1 = TrimWhitespace(Replace(strline1, vbNewLine, " "))
        If gIntFileType = cintQuoteMarkDelimited Then 'quote mark delimited
            ' Quote-mark quotes shorter than 160 characters start one line lower in the label.
            If Len(strline1) < 160 Then
                strline1 = vbNewLine & strline1
            End If
        End If

        strline2 = strline2 & "  "
        lblQuote.Text = strline1
        lblAttribution.Text = strline2
        frm.Refresh()

        Timer1.Enabled = True
        ' Recorded even when the file-empty message is shown, so next and previous step from that
        ' number.
        glngLastQuote = qc

    End Sub
    ''' <summary>
    ''' Opens its own file number and reads the file from the top on every call. strline1, strline2
    ''' and lngQuoteNumber are outputs, and lngStartLoc is moved to the position just after the
    ''' match.
    ''' </summary>
    Public Function FindQuote(ByRef strToFind As String, ByRef lngStartLoc As Integer, ByRef strline1 As String, ByRef strline2 As String, ByRef lngQuoteNumber As Integer) As Object
        'finds quote after lngstartloc containing strtofind in both lines
        'returns 0 if found, 1 if not found, or other runtime error number
        On Error GoTo FindQuoteError
        Dim strline, firstchar As String
        Dim f1 As Short
        Dim qc As Integer
        Dim foundquote As Boolean

        f1 = FreeFile()
        qc = 0
        strline1 = ""
        strline2 = ""
        foundquote = False

        FileOpen(f1, fsQuotes, OpenMode.Input)

        ' lngStartLoc is the file position that Seek(f1) gave after the last match, and 1 means
        ' start of file. The file is read from the top, so qc is the quote's number in the file,
        ' and only a quote that ends past lngStartLoc can match.
        Do While Not (EOF(f1) Or foundquote)
            strline = LineInput(f1)
            Select Case gIntFileType
                Case cintPercentDelimited
                    ' The "%" line that ends one quote starts the next.
                    Do While VB.Left(Trim(strline), 1) = "%" And Not (EOF(f1) Or foundquote)
                        qc = qc + 1
                        strline1 = ""
                        strline = LineInput(f1)
                        Do While Not (EOF(f1) Or VB.Left(Trim(strline), 1) = "%")
                            strline1 = strline1 & vbNewLine & TrimWhitespace(strline)
                            strline = LineInput(f1)
                        Loop
                        ' Only strline1 is searched here, made of the quote's lines joined by line
                        ' breaks. Seek(f1) is the position after the closing "%" line just read. A
                        ' quote returned last time ends exactly at the stored position, so it
                        ' fails the > test and the search moves on: a match ending at 120 stores
                        ' 120, and the next call accepts only a quote ending beyond 120.
                        If InStr(1, strline1, strToFind) > 0 And Seek(f1) > lngStartLoc Then
                            'found it
                            foundquote = True 'terminates loop
                            lngQuoteNumber = qc
                            lngStartLoc = Seek(f1)
                        Else
                        End If
                    Loop
                Case cintQuoteMarkDelimited
                    firstchar = VB.Left(Trim(strline), 1)
                    If firstchar = """" Or Not (firstchar = "-") And Not (firstchar = "") Then
                        qc = qc + 1
                        strline1 = strline
                        ' From here on errors are skipped and no longer reach FindQuoteError.
                        On Error Resume Next
                        strline2 = LineInput(f1)
                        ' The quote and the line after it are joined with no separator, so the
                        ' search text can match across the join.
                        If InStr(1, strline1 & strline2, strToFind) > 0 And Seek(f1) > lngStartLoc Then
                            'found it
                            foundquote = True 'terminates loop
                            lngQuoteNumber = qc
                            lngStartLoc = Seek(f1)
                        Else
                        End If
                    Else

                    End If
            End Select

        Loop
        If foundquote Then FindQuote = 0 Else FindQuote = 1

NormalExit:
        On Error Resume Next
        FileClose(f1)
        Exit Function

' The error number becomes the result, and NormalExit still closes the file.
FindQuoteError:
        FindQuote = Err.Number
        Resume NormalExit

    End Function

    End Class 'frmQuote
