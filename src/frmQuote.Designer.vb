Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmQuote
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Overloads Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileDivider1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileFind As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileFindNext As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFindOnInternet As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileDivider2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileRandomQuote As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileByNumber As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileFirstNumericQuote As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePreviousNumericQuote As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileNextNumericQuote As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileLastNumericQuote As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileDivider3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileQuit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditUndo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditBlank1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditDivider2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEditPreferences As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormRightClickCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormRightClickPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormRightClickDiv1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFormRightClickFind As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormRightClickFindNext As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormRightClickFindSelection As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormRightClickFindAttribution As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormRightClickFindNextAttribution As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormRightClick As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents lblAttribution As System.Windows.Forms.Label
    Public WithEvents lblQuote As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmQuote))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileDivider1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileFind = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileFindNext = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFindOnInternet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileDivider2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileRandomQuote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileByNumber = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileFirstNumericQuote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreviousNumericQuote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNextNumericQuote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileLastNumericQuote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileDivider3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditBlank1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDivider2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditPreferences = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormRightClick = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormRightClickCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormRightClickPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormRightClickDiv1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFormRightClickFind = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormRightClickFindNext = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormRightClickFindSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormRightClickFindAttribution = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormRightClickFindNextAttribution = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblAttribution = New System.Windows.Forms.Label
        Me.lblQuote = New System.Windows.Forms.Label
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'frmQuote
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Text = "Quote"
        Me.ClientSize = New System.Drawing.Size(550, 272)
        Me.Location = New System.Drawing.Point(11, 30)
        Me.Icon = CType(resources.GetObject("frmQuote.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmQuote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Font = New Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.ControlBox = True
        Me.Enabled = True
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        '
        'mnuFile
        '
        Me.mnuFile.Text = "&File"
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Checked = False
        Me.mnuFile.Enabled = True
        Me.mnuFile.Visible = True
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Text = "&New quote file..."
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Enabled = False
        Me.mnuFileNew.ShortcutKeys = System.Windows.Forms.Keys.N Or System.Windows.Forms.Keys.Control
        Me.mnuFileNew.Checked = False
        Me.mnuFileNew.Visible = True
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Text = "&Open quote file..."
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Enabled = False
        Me.mnuFileOpen.ShortcutKeys = System.Windows.Forms.Keys.O Or System.Windows.Forms.Keys.Control
        Me.mnuFileOpen.Checked = False
        Me.mnuFileOpen.Visible = True
        '
        'mnuFileEdit
        '
        Me.mnuFileEdit.Text = "&Edit current quote file..."
        Me.mnuFileEdit.Name = "mnuFileEdit"
        Me.mnuFileEdit.ShortcutKeys = System.Windows.Forms.Keys.E Or System.Windows.Forms.Keys.Control
        Me.mnuFileEdit.Checked = False
        Me.mnuFileEdit.Enabled = True
        Me.mnuFileEdit.Visible = True
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Text = "Print quote..."
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Enabled = False
        Me.mnuFilePrint.ShortcutKeys = System.Windows.Forms.Keys.P Or System.Windows.Forms.Keys.Control
        Me.mnuFilePrint.Checked = False
        Me.mnuFilePrint.Visible = True
        '
        'mnuFileDivider1
        '
        Me.mnuFileDivider1.Enabled = True
        Me.mnuFileDivider1.Visible = True
        Me.mnuFileDivider1.Name = "mnuFileDivider1"
        '
        'mnuFileFind
        '
        Me.mnuFileFind.Text = "&Find..."
        Me.mnuFileFind.Name = "mnuFileFind"
        Me.mnuFileFind.ShortcutKeys = System.Windows.Forms.Keys.F Or System.Windows.Forms.Keys.Control
        Me.mnuFileFind.Checked = False
        Me.mnuFileFind.Enabled = True
        Me.mnuFileFind.Visible = True
        '
        'mnuFileFindNext
        '
        Me.mnuFileFindNext.Text = "Find Nex&t"
        Me.mnuFileFindNext.Name = "mnuFileFindNext"
        Me.mnuFileFindNext.ShortcutKeys = System.Windows.Forms.Keys.G Or System.Windows.Forms.Keys.Control
        Me.mnuFileFindNext.Checked = False
        Me.mnuFileFindNext.Enabled = True
        Me.mnuFileFindNext.Visible = True
        '
        'mnuFindOnInternet
        '
        Me.mnuFindOnInternet.Text = "Find on &Internet quote site..."
        Me.mnuFindOnInternet.Name = "mnuFindOnInternet"
        Me.mnuFindOnInternet.Enabled = False
        Me.mnuFindOnInternet.ShortcutKeys = System.Windows.Forms.Keys.I Or System.Windows.Forms.Keys.Control
        Me.mnuFindOnInternet.Checked = False
        Me.mnuFindOnInternet.Visible = True
        '
        'mnuFileDivider2
        '
        Me.mnuFileDivider2.Enabled = True
        Me.mnuFileDivider2.Visible = True
        Me.mnuFileDivider2.Name = "mnuFileDivider2"
        '
        'mnuFileRandomQuote
        '
        Me.mnuFileRandomQuote.Text = "&Random quote"
        Me.mnuFileRandomQuote.Name = "mnuFileRandomQuote"
        Me.mnuFileRandomQuote.ShortcutKeys = System.Windows.Forms.Keys.R Or System.Windows.Forms.Keys.Control
        Me.mnuFileRandomQuote.Checked = False
        Me.mnuFileRandomQuote.Enabled = True
        Me.mnuFileRandomQuote.Visible = True
        '
        'mnuFileByNumber
        '
        Me.mnuFileByNumber.Text = "Nu&mbered quote..."
        Me.mnuFileByNumber.Name = "mnuFileByNumber"
        Me.mnuFileByNumber.ShortcutKeys = System.Windows.Forms.Keys.M Or System.Windows.Forms.Keys.Control
        Me.mnuFileByNumber.Checked = False
        Me.mnuFileByNumber.Enabled = True
        Me.mnuFileByNumber.Visible = True
        '
        'mnuFileFirstNumericQuote
        '
        Me.mnuFileFirstNumericQuote.Text = "&First numeric quote"
        Me.mnuFileFirstNumericQuote.Name = "mnuFileFirstNumericQuote"
        Me.mnuFileFirstNumericQuote.ShortcutKeys = System.Windows.Forms.Keys.H Or System.Windows.Forms.Keys.Control
        Me.mnuFileFirstNumericQuote.Checked = False
        Me.mnuFileFirstNumericQuote.Enabled = True
        Me.mnuFileFirstNumericQuote.Visible = True
        '
        'mnuFilePreviousNumericQuote
        '
        Me.mnuFilePreviousNumericQuote.Text = "&Previous numeric quote"
        Me.mnuFilePreviousNumericQuote.Name = "mnuFilePreviousNumericQuote"
        Me.mnuFilePreviousNumericQuote.ShortcutKeys = System.Windows.Forms.Keys.J Or System.Windows.Forms.Keys.Control
        Me.mnuFilePreviousNumericQuote.Checked = False
        Me.mnuFilePreviousNumericQuote.Enabled = True
        Me.mnuFilePreviousNumericQuote.Visible = True
        '
        'mnuFileNextNumericQuote
        '
        Me.mnuFileNextNumericQuote.Text = "&Next numeric quote"
        Me.mnuFileNextNumericQuote.Name = "mnuFileNextNumericQuote"
        Me.mnuFileNextNumericQuote.ShortcutKeys = System.Windows.Forms.Keys.K Or System.Windows.Forms.Keys.Control
        Me.mnuFileNextNumericQuote.Checked = False
        Me.mnuFileNextNumericQuote.Enabled = True
        Me.mnuFileNextNumericQuote.Visible = True
        '
        'mnuFileLastNumericQuote
        '
        Me.mnuFileLastNumericQuote.Text = "&Last numeric quote"
        Me.mnuFileLastNumericQuote.Name = "mnuFileLastNumericQuote"
        Me.mnuFileLastNumericQuote.ShortcutKeys = System.Windows.Forms.Keys.L Or System.Windows.Forms.Keys.Control
        Me.mnuFileLastNumericQuote.Checked = False
        Me.mnuFileLastNumericQuote.Enabled = True
        Me.mnuFileLastNumericQuote.Visible = True
        '
        'mnuFileDivider3
        '
        Me.mnuFileDivider3.Enabled = True
        Me.mnuFileDivider3.Visible = True
        Me.mnuFileDivider3.Name = "mnuFileDivider3"
        '
        'mnuFileQuit
        '
        Me.mnuFileQuit.Text = "E&xit"
        Me.mnuFileQuit.Name = "mnuFileQuit"
        Me.mnuFileQuit.ShortcutKeys = System.Windows.Forms.Keys.Q Or System.Windows.Forms.Keys.Control
        Me.mnuFileQuit.Checked = False
        Me.mnuFileQuit.Enabled = True
        Me.mnuFileQuit.Visible = True
        '
        'mnuEdit
        '
        Me.mnuEdit.Text = "&Edit"
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Checked = False
        Me.mnuEdit.Enabled = True
        Me.mnuEdit.Visible = True
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Text = "&Undo"
        Me.mnuEditUndo.Name = "mnuEditUndo"
        Me.mnuEditUndo.Enabled = False
        Me.mnuEditUndo.ShortcutKeys = System.Windows.Forms.Keys.Z Or System.Windows.Forms.Keys.Control
        Me.mnuEditUndo.Checked = False
        Me.mnuEditUndo.Visible = True
        '
        'mnuEditBlank1
        '
        Me.mnuEditBlank1.Enabled = True
        Me.mnuEditBlank1.Visible = True
        Me.mnuEditBlank1.Name = "mnuEditBlank1"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Text = "Cu&t"
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.Enabled = False
        Me.mnuEditCut.ShortcutKeys = System.Windows.Forms.Keys.X Or System.Windows.Forms.Keys.Control
        Me.mnuEditCut.Checked = False
        Me.mnuEditCut.Visible = True
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Text = "&Copy"
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = System.Windows.Forms.Keys.C Or System.Windows.Forms.Keys.Control
        Me.mnuEditCopy.Checked = False
        Me.mnuEditCopy.Enabled = True
        Me.mnuEditCopy.Visible = True
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Text = "&Paste..."
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = System.Windows.Forms.Keys.V Or System.Windows.Forms.Keys.Control
        Me.mnuEditPaste.Checked = False
        Me.mnuEditPaste.Enabled = True
        Me.mnuEditPaste.Visible = True
        '
        'mnuEditDivider2
        '
        Me.mnuEditDivider2.Enabled = True
        Me.mnuEditDivider2.Visible = True
        Me.mnuEditDivider2.Name = "mnuEditDivider2"
        '
        'mnuEditPreferences
        '
        Me.mnuEditPreferences.Text = "P&references..."
        Me.mnuEditPreferences.Name = "mnuEditPreferences"
        Me.mnuEditPreferences.Enabled = False
        Me.mnuEditPreferences.ShortcutKeys = System.Windows.Forms.Keys.S Or System.Windows.Forms.Keys.Control
        Me.mnuEditPreferences.Checked = False
        Me.mnuEditPreferences.Visible = True
        '
        'mnuHelp
        '
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Checked = False
        Me.mnuHelp.Enabled = True
        Me.mnuHelp.Visible = True
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Text = "&About Quotes..."
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpAbout.Checked = False
        Me.mnuHelpAbout.Enabled = True
        Me.mnuHelpAbout.Visible = True
        '
        'mnuFormRightClick
        '
        Me.mnuFormRightClick.Text = "FormRightClick"
        Me.mnuFormRightClick.Visible = False
        Me.mnuFormRightClick.Name = "mnuFormRightClick"
        Me.mnuFormRightClick.Checked = False
        Me.mnuFormRightClick.Enabled = True
        '
        'mnuFormRightClickCopy
        '
        Me.mnuFormRightClickCopy.Text = "Copy"
        Me.mnuFormRightClickCopy.Name = "mnuFormRightClickCopy"
        Me.mnuFormRightClickCopy.Checked = False
        Me.mnuFormRightClickCopy.Enabled = True
        Me.mnuFormRightClickCopy.Visible = True
        '
        'mnuFormRightClickPaste
        '
        Me.mnuFormRightClickPaste.Text = "Paste..."
        Me.mnuFormRightClickPaste.Name = "mnuFormRightClickPaste"
        Me.mnuFormRightClickPaste.Checked = False
        Me.mnuFormRightClickPaste.Enabled = True
        Me.mnuFormRightClickPaste.Visible = True
        '
        'mnuFormRightClickDiv1
        '
        Me.mnuFormRightClickDiv1.Enabled = True
        Me.mnuFormRightClickDiv1.Visible = True
        Me.mnuFormRightClickDiv1.Name = "mnuFormRightClickDiv1"
        '
        'mnuFormRightClickFind
        '
        Me.mnuFormRightClickFind.Text = "Find..."
        Me.mnuFormRightClickFind.Name = "mnuFormRightClickFind"
        Me.mnuFormRightClickFind.Enabled = False
        Me.mnuFormRightClickFind.Checked = False
        Me.mnuFormRightClickFind.Visible = True
        '
        'mnuFormRightClickFindNext
        '
        Me.mnuFormRightClickFindNext.Text = "Find Next"
        Me.mnuFormRightClickFindNext.Name = "mnuFormRightClickFindNext"
        Me.mnuFormRightClickFindNext.Enabled = False
        Me.mnuFormRightClickFindNext.Checked = False
        Me.mnuFormRightClickFindNext.Visible = True
        '
        'mnuFormRightClickFindSelection
        '
        Me.mnuFormRightClickFindSelection.Text = "Find selection"
        Me.mnuFormRightClickFindSelection.Name = "mnuFormRightClickFindSelection"
        Me.mnuFormRightClickFindSelection.Enabled = False
        Me.mnuFormRightClickFindSelection.Checked = False
        Me.mnuFormRightClickFindSelection.Visible = True
        '
        'mnuFormRightClickFindAttribution
        '
        Me.mnuFormRightClickFindAttribution.Text = "Find attribution"
        Me.mnuFormRightClickFindAttribution.Name = "mnuFormRightClickFindAttribution"
        Me.mnuFormRightClickFindAttribution.Enabled = False
        Me.mnuFormRightClickFindAttribution.Checked = False
        Me.mnuFormRightClickFindAttribution.Visible = True
        '
        'mnuFormRightClickFindNextAttribution
        '
        Me.mnuFormRightClickFindNextAttribution.Text = "Find next attribution"
        Me.mnuFormRightClickFindNextAttribution.Name = "mnuFormRightClickFindNextAttribution"
        Me.mnuFormRightClickFindNextAttribution.Enabled = False
        Me.mnuFormRightClickFindNextAttribution.Checked = False
        Me.mnuFormRightClickFindNextAttribution.Visible = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 30000
        Me.Timer1.Enabled = True
        '
        'lblAttribution
        '
        Me.lblAttribution.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblAttribution.BackColor = System.Drawing.Color.FromARGB(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblAttribution.Font = New Font("Times New Roman", 18!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttribution.Size = New System.Drawing.Size(527, 33)
        Me.lblAttribution.Location = New System.Drawing.Point(8, 224)
        Me.lblAttribution.TabIndex = 1
        Me.lblAttribution.UseMnemonic = False
        Me.lblAttribution.Enabled = True
        Me.lblAttribution.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAttribution.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAttribution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAttribution.Visible = True
        Me.lblAttribution.AutoSize = False
        Me.lblAttribution.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblAttribution.Name = "lblAttribution"
        '
        'lblQuote
        '
        Me.lblQuote.BackColor = System.Drawing.SystemColors.Window
        Me.lblQuote.Text = "One moment..."
        Me.lblQuote.Font = New Font("Comic Sans MS", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuote.Size = New System.Drawing.Size(529, 177)
        Me.lblQuote.Location = New System.Drawing.Point(8, 32)
        Me.lblQuote.TabIndex = 0
        Me.lblQuote.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblQuote.Enabled = True
        Me.lblQuote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQuote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQuote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQuote.UseMnemonic = True
        Me.lblQuote.Visible = True
        Me.lblQuote.AutoSize = False
        Me.lblQuote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblQuote.Name = "lblQuote"
        '
        'frmQuote
        '
        Me.Controls.Add(Me.lblAttribution)
        Me.Controls.Add(Me.lblQuote)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuHelp, Me.mnuFormRightClick})
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileEdit, Me.mnuFilePrint, Me.mnuFileDivider1, Me.mnuFileFind, Me.mnuFileFindNext, Me.mnuFindOnInternet, Me.mnuFileDivider2, Me.mnuFileRandomQuote, Me.mnuFileByNumber, Me.mnuFileFirstNumericQuote, Me.mnuFilePreviousNumericQuote, Me.mnuFileNextNumericQuote, Me.mnuFileLastNumericQuote, Me.mnuFileDivider3, Me.mnuFileQuit})
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditUndo, Me.mnuEditBlank1, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDivider2, Me.mnuEditPreferences})
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout})
        Me.mnuFormRightClick.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormRightClickCopy, Me.mnuFormRightClickPaste, Me.mnuFormRightClickDiv1, Me.mnuFormRightClickFind, Me.mnuFormRightClickFindNext, Me.mnuFormRightClickFindSelection, Me.mnuFormRightClickFindAttribution, Me.mnuFormRightClickFindNextAttribution})
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
