<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BFR
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BFR))
        Me.lstRenameFr = New System.Windows.Forms.ListBox()
        Me.lstRenameTo = New System.Windows.Forms.ListBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnTagAll = New System.Windows.Forms.Button()
        Me.btnUntagAll = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.txtSelected = New System.Windows.Forms.TextBox()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.txtChgTo = New System.Windows.Forms.TextBox()
        Me.txtChgFr = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpApply = New System.Windows.Forms.GroupBox()
        Me.chkExt = New System.Windows.Forms.CheckBox()
        Me.chkRoot = New System.Windows.Forms.CheckBox()
        Me.cmdBuild = New System.Windows.Forms.Button()
        Me.cmdRename = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdAbout = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDelTo = New System.Windows.Forms.TextBox()
        Me.txtDelFr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtInsTo = New System.Windows.Forms.TextBox()
        Me.txtInsFr = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRepTo = New System.Windows.Forms.TextBox()
        Me.txtRepFr = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAppFr = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPreFr = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSeqSize = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSeqIncr = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSeqStart = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSeqExtn = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSeqStub = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.optRanExtn = New System.Windows.Forms.CheckBox()
        Me.optRanRoot = New System.Windows.Forms.CheckBox()
        Me.txtRanExtn = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtRanRoot = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.OptCase2 = New System.Windows.Forms.RadioButton()
        Me.optCase1 = New System.Windows.Forms.RadioButton()
        Me.optCase0 = New System.Windows.Forms.RadioButton()
        Me.List2 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtExtChar = New System.Windows.Forms.TextBox()
        Me.txtExtSize = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTruSize = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lstFile = New System.Windows.Forms.ListView()
        Me.FileName = New System.Windows.Forms.ColumnHeader()
        Me.FileDate = New System.Windows.Forms.ColumnHeader()
        Me.FileSize = New System.Windows.Forms.ColumnHeader()
        Me.FilePath = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkCont = New System.Windows.Forms.RadioButton()
        Me.chkHalt = New System.Windows.Forms.RadioButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtDirN = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtNewFile = New System.Windows.Forms.TextBox()
        Me.cmdNewFile = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txtRegEx = New System.Windows.Forms.TextBox()
        Me.chkRegEx = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabRule0 = New System.Windows.Forms.TabPage()
        Me.TabRule1 = New System.Windows.Forms.TabPage()
        Me.TabRule2 = New System.Windows.Forms.TabPage()
        Me.TabRule3 = New System.Windows.Forms.TabPage()
        Me.TabRule4 = New System.Windows.Forms.TabPage()
        Me.TabRule5 = New System.Windows.Forms.TabPage()
        Me.TabRule10 = New System.Windows.Forms.TabPage()
        Me.TabRule6 = New System.Windows.Forms.TabPage()
        Me.TabRule7 = New System.Windows.Forms.TabPage()
        Me.TabRule8 = New System.Windows.Forms.TabPage()
        Me.OptCase3 = New System.Windows.Forms.RadioButton()
        Me.TabRule9 = New System.Windows.Forms.TabPage()
        Me.txtDateFormat = New System.Windows.Forms.TextBox()
        Me.cmdSaveDate = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TabRule11 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtNewName = New System.Windows.Forms.TextBox()
        Me.cmdSaveName = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.RegexBox2 = New System.Windows.Forms.TextBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.RegexBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.grpApply.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabRule0.SuspendLayout()
        Me.TabRule1.SuspendLayout()
        Me.TabRule2.SuspendLayout()
        Me.TabRule3.SuspendLayout()
        Me.TabRule4.SuspendLayout()
        Me.TabRule5.SuspendLayout()
        Me.TabRule10.SuspendLayout()
        Me.TabRule6.SuspendLayout()
        Me.TabRule7.SuspendLayout()
        Me.TabRule8.SuspendLayout()
        Me.TabRule9.SuspendLayout()
        Me.TabRule11.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstRenameFr
        '
        Me.lstRenameFr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider1.SetHelpString(Me.lstRenameFr, "This is the list of files selected from the file list that are candidates for rena" & _
                "ming under the selected rule")
        Me.lstRenameFr.Location = New System.Drawing.Point(427, 187)
        Me.lstRenameFr.Name = "lstRenameFr"
        Me.HelpProvider1.SetShowHelp(Me.lstRenameFr, True)
        Me.lstRenameFr.Size = New System.Drawing.Size(165, 251)
        Me.lstRenameFr.TabIndex = 1
        Me.lstRenameFr.TabStop = False
        Me.ToolTip1.SetToolTip(Me.lstRenameFr, "List of files selected for renaming")
        '
        'lstRenameTo
        '
        Me.lstRenameTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider1.SetHelpString(Me.lstRenameTo, "This is the list of filenames that the selected files will be renamed to if the E" & _
                "xecute Rename button is used")
        Me.lstRenameTo.Location = New System.Drawing.Point(598, 187)
        Me.lstRenameTo.Name = "lstRenameTo"
        Me.HelpProvider1.SetShowHelp(Me.lstRenameTo, True)
        Me.lstRenameTo.Size = New System.Drawing.Size(185, 251)
        Me.lstRenameTo.TabIndex = 2
        Me.lstRenameTo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.lstRenameTo, "Suggested / actual names for renamed files")
        '
        'btnRefresh
        '
        Me.btnRefresh.BackgroundImage = CType(resources.GetObject("btnRefresh.BackgroundImage"), System.Drawing.Image)
        Me.btnRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefresh.Location = New System.Drawing.Point(215, 161)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(64, 24)
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.Text = "&Refresh"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Recreate the file list")
        '
        'btnTagAll
        '
        Me.btnTagAll.BackgroundImage = CType(resources.GetObject("btnTagAll.BackgroundImage"), System.Drawing.Image)
        Me.btnTagAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTagAll.Location = New System.Drawing.Point(285, 161)
        Me.btnTagAll.Name = "btnTagAll"
        Me.btnTagAll.Size = New System.Drawing.Size(64, 24)
        Me.btnTagAll.TabIndex = 6
        Me.btnTagAll.Text = "&Tag All"
        Me.ToolTip1.SetToolTip(Me.btnTagAll, "Select all files in the file list")
        '
        'btnUntagAll
        '
        Me.btnUntagAll.BackgroundImage = CType(resources.GetObject("btnUntagAll.BackgroundImage"), System.Drawing.Image)
        Me.btnUntagAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUntagAll.Location = New System.Drawing.Point(355, 161)
        Me.btnUntagAll.Name = "btnUntagAll"
        Me.btnUntagAll.Size = New System.Drawing.Size(64, 24)
        Me.btnUntagAll.TabIndex = 7
        Me.btnUntagAll.Text = "&Untag All"
        Me.ToolTip1.SetToolTip(Me.btnUntagAll, "De-select all files in the file list")
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(8, 164)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(64, 14)
        Me.lblCount.TabIndex = 8
        Me.lblCount.Text = "Count"
        '
        'txtCount
        '
        Me.txtCount.Location = New System.Drawing.Point(47, 161)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(48, 20)
        Me.txtCount.TabIndex = 9
        Me.txtCount.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtCount, "Number of files in the file list")
        '
        'txtSelected
        '
        Me.txtSelected.Location = New System.Drawing.Point(154, 161)
        Me.txtSelected.Name = "txtSelected"
        Me.txtSelected.ReadOnly = True
        Me.txtSelected.Size = New System.Drawing.Size(48, 20)
        Me.txtSelected.TabIndex = 11
        Me.txtSelected.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtSelected, "Number of selected files in the file list")
        '
        'lblSelected
        '
        Me.lblSelected.Location = New System.Drawing.Point(101, 164)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(53, 14)
        Me.lblSelected.TabIndex = 10
        Me.lblSelected.Text = "Selected"
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(8, 77)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(127, 16)
        Me.lblFile.TabIndex = 2
        Me.lblFile.Text = "Filename &Mask         OR"
        '
        'txtFile
        '
        Me.txtFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "FileMask", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.HelpProvider1.SetHelpString(Me.txtFile, "The filename mask consists of * (any sequence of characters) and ? (any single cha" & _
                "racter. For instance, *.* means all files")
        Me.txtFile.Location = New System.Drawing.Point(11, 96)
        Me.txtFile.Name = "txtFile"
        Me.HelpProvider1.SetShowHelp(Me.txtFile, True)
        Me.txtFile.Size = New System.Drawing.Size(99, 20)
        Me.txtFile.TabIndex = 3
        Me.txtFile.Text = My.MySettings.Default.FileMask
        Me.ToolTip1.SetToolTip(Me.txtFile, "Enter a mask. Use * for any sequence of characters, or ? for any single character")
        '
        'txtChgTo
        '
        Me.txtChgTo.Location = New System.Drawing.Point(83, 30)
        Me.txtChgTo.Name = "txtChgTo"
        Me.txtChgTo.Size = New System.Drawing.Size(144, 20)
        Me.txtChgTo.TabIndex = 3
        '
        'txtChgFr
        '
        Me.txtChgFr.Location = New System.Drawing.Point(83, 6)
        Me.txtChgFr.Name = "txtChgFr"
        Me.txtChgFr.Size = New System.Drawing.Size(144, 20)
        Me.txtChgFr.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "&To"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&From"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpApply
        '
        Me.grpApply.Controls.Add(Me.chkExt)
        Me.grpApply.Controls.Add(Me.chkRoot)
        Me.HelpProvider1.SetHelpString(Me.grpApply, resources.GetString("grpApply.HelpString"))
        Me.grpApply.Location = New System.Drawing.Point(427, 122)
        Me.grpApply.Name = "grpApply"
        Me.HelpProvider1.SetShowHelp(Me.grpApply, True)
        Me.grpApply.Size = New System.Drawing.Size(165, 35)
        Me.grpApply.TabIndex = 23
        Me.grpApply.TabStop = False
        Me.grpApply.Text = "A&pply To"
        Me.ToolTip1.SetToolTip(Me.grpApply, "Select whether the rule applies to the filename root, the extension, or both")
        '
        'chkExt
        '
        Me.chkExt.Location = New System.Drawing.Point(70, 16)
        Me.chkExt.Name = "chkExt"
        Me.chkExt.Size = New System.Drawing.Size(78, 16)
        Me.chkExt.TabIndex = 1
        Me.chkExt.Text = "&Extension"
        Me.ToolTip1.SetToolTip(Me.chkExt, "Apply the rule to the filename extension")
        '
        'chkRoot
        '
        Me.chkRoot.Checked = True
        Me.chkRoot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRoot.Location = New System.Drawing.Point(8, 16)
        Me.chkRoot.Name = "chkRoot"
        Me.chkRoot.Size = New System.Drawing.Size(72, 16)
        Me.chkRoot.TabIndex = 0
        Me.chkRoot.Text = "&Name"
        Me.ToolTip1.SetToolTip(Me.chkRoot, "Apply the rule to the root of the filename")
        '
        'cmdBuild
        '
        Me.cmdBuild.BackgroundImage = CType(resources.GetObject("cmdBuild.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuild.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.HelpProvider1.SetHelpString(Me.cmdBuild, "This command button will generate the list of filenames for the Source list and th" & _
                "e Preview list")
        Me.cmdBuild.Location = New System.Drawing.Point(427, 161)
        Me.cmdBuild.Name = "cmdBuild"
        Me.HelpProvider1.SetShowHelp(Me.cmdBuild, True)
        Me.cmdBuild.Size = New System.Drawing.Size(165, 24)
        Me.cmdBuild.TabIndex = 24
        Me.cmdBuild.Text = "&Build Source/Preview List"
        Me.ToolTip1.SetToolTip(Me.cmdBuild, "Use the filename list and the selected rule to create the suggested changes lists")
        '
        'cmdRename
        '
        Me.cmdRename.BackgroundImage = CType(resources.GetObject("cmdRename.BackgroundImage"), System.Drawing.Image)
        Me.cmdRename.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.HelpProvider1.SetHelpString(Me.cmdRename, "This command will name the files in the Source list accod\rding to the names listed" & _
                " inthe Preview list.")
        Me.cmdRename.Location = New System.Drawing.Point(598, 160)
        Me.cmdRename.Name = "cmdRename"
        Me.HelpProvider1.SetShowHelp(Me.cmdRename, True)
        Me.cmdRename.Size = New System.Drawing.Size(180, 24)
        Me.cmdRename.TabIndex = 25
        Me.cmdRename.Text = "Execute Re&name"
        Me.ToolTip1.SetToolTip(Me.cmdRename, "Name the selected files as per the proposed list")
        '
        'cmdExit
        '
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpProvider1.SetHelpString(Me.cmdExit, "Exit the program and return to Windows")
        Me.cmdExit.Location = New System.Drawing.Point(355, 8)
        Me.cmdExit.Name = "cmdExit"
        Me.HelpProvider1.SetShowHelp(Me.cmdExit, True)
        Me.cmdExit.Size = New System.Drawing.Size(64, 24)
        Me.cmdExit.TabIndex = 26
        Me.cmdExit.Text = "E&xit"
        Me.ToolTip1.SetToolTip(Me.cmdExit, "Close the program and return to Windows")
        '
        'cmdAbout
        '
        Me.HelpProvider1.SetHelpString(Me.cmdAbout, "Display some information about BFR")
        Me.cmdAbout.Location = New System.Drawing.Point(285, 8)
        Me.cmdAbout.Name = "cmdAbout"
        Me.HelpProvider1.SetShowHelp(Me.cmdAbout, True)
        Me.cmdAbout.Size = New System.Drawing.Size(64, 24)
        Me.cmdAbout.TabIndex = 27
        Me.cmdAbout.Text = "&About"
        Me.ToolTip1.SetToolTip(Me.cmdAbout, "Display the About box")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(131, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "characters"
        '
        'txtDelTo
        '
        Me.txtDelTo.Location = New System.Drawing.Point(85, 27)
        Me.txtDelTo.Name = "txtDelTo"
        Me.txtDelTo.Size = New System.Drawing.Size(40, 20)
        Me.txtDelTo.TabIndex = 3
        '
        'txtDelFr
        '
        Me.txtDelFr.Location = New System.Drawing.Point(85, 4)
        Me.txtDelFr.Name = "txtDelFr"
        Me.txtDelFr.Size = New System.Drawing.Size(40, 20)
        Me.txtDelFr.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "&For"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "From &Position"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInsTo
        '
        Me.txtInsTo.Location = New System.Drawing.Point(110, 30)
        Me.txtInsTo.Name = "txtInsTo"
        Me.txtInsTo.Size = New System.Drawing.Size(40, 20)
        Me.txtInsTo.TabIndex = 3
        '
        'txtInsFr
        '
        Me.txtInsFr.Location = New System.Drawing.Point(110, 6)
        Me.txtInsFr.Name = "txtInsFr"
        Me.txtInsFr.Size = New System.Drawing.Size(117, 20)
        Me.txtInsFr.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "at &position"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "&These characters"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRepTo
        '
        Me.txtRepTo.Location = New System.Drawing.Point(110, 28)
        Me.txtRepTo.Name = "txtRepTo"
        Me.txtRepTo.Size = New System.Drawing.Size(40, 20)
        Me.txtRepTo.TabIndex = 3
        '
        'txtRepFr
        '
        Me.txtRepFr.Location = New System.Drawing.Point(110, 4)
        Me.txtRepFr.Name = "txtRepFr"
        Me.HelpProvider1.SetShowHelp(Me.txtRepFr, True)
        Me.txtRepFr.Size = New System.Drawing.Size(120, 20)
        Me.txtRepFr.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "at &position"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "&These characters"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAppFr
        '
        Me.txtAppFr.Location = New System.Drawing.Point(110, 4)
        Me.txtAppFr.Name = "txtAppFr"
        Me.txtAppFr.Size = New System.Drawing.Size(120, 20)
        Me.txtAppFr.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "&These characters"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPreFr
        '
        Me.txtPreFr.Location = New System.Drawing.Point(110, 4)
        Me.txtPreFr.Name = "txtPreFr"
        Me.txtPreFr.Size = New System.Drawing.Size(120, 20)
        Me.txtPreFr.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "&These characters"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeqSize
        '
        Me.txtSeqSize.Location = New System.Drawing.Point(266, 31)
        Me.txtSeqSize.Name = "txtSeqSize"
        Me.txtSeqSize.Size = New System.Drawing.Size(59, 20)
        Me.txtSeqSize.TabIndex = 10
        Me.txtSeqSize.Text = "3"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(234, 33)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 16)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Si&ze"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeqIncr
        '
        Me.txtSeqIncr.Location = New System.Drawing.Point(167, 31)
        Me.txtSeqIncr.Name = "txtSeqIncr"
        Me.txtSeqIncr.Size = New System.Drawing.Size(51, 20)
        Me.txtSeqIncr.TabIndex = 8
        Me.txtSeqIncr.Text = "1"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(100, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 16)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "&Increment"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeqStart
        '
        Me.txtSeqStart.Location = New System.Drawing.Point(53, 31)
        Me.txtSeqStart.Name = "txtSeqStart"
        Me.txtSeqStart.Size = New System.Drawing.Size(51, 20)
        Me.txtSeqStart.TabIndex = 6
        Me.txtSeqStart.Text = "1"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(5, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 16)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "&Start"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeqExtn
        '
        Me.txtSeqExtn.Location = New System.Drawing.Point(266, 4)
        Me.txtSeqExtn.Name = "txtSeqExtn"
        Me.txtSeqExtn.Size = New System.Drawing.Size(59, 20)
        Me.txtSeqExtn.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(208, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 16)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "&Extension"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSeqStub
        '
        Me.txtSeqStub.Location = New System.Drawing.Point(53, 4)
        Me.txtSeqStub.Name = "txtSeqStub"
        Me.txtSeqStub.Size = New System.Drawing.Size(136, 20)
        Me.txtSeqStub.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "&Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optRanExtn
        '
        Me.optRanExtn.Location = New System.Drawing.Point(132, 30)
        Me.optRanExtn.Name = "optRanExtn"
        Me.optRanExtn.Size = New System.Drawing.Size(88, 16)
        Me.optRanExtn.TabIndex = 6
        Me.optRanExtn.Text = "Use Current"
        '
        'optRanRoot
        '
        Me.optRanRoot.Location = New System.Drawing.Point(132, 8)
        Me.optRanRoot.Name = "optRanRoot"
        Me.optRanRoot.Size = New System.Drawing.Size(88, 16)
        Me.optRanRoot.TabIndex = 5
        Me.optRanRoot.Text = "Use Current"
        '
        'txtRanExtn
        '
        Me.txtRanExtn.Location = New System.Drawing.Point(92, 28)
        Me.txtRanExtn.Name = "txtRanExtn"
        Me.txtRanExtn.Size = New System.Drawing.Size(32, 20)
        Me.txtRanExtn.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(4, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 16)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "&Extension Size"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRanRoot
        '
        Me.txtRanRoot.Location = New System.Drawing.Point(92, 6)
        Me.txtRanRoot.Name = "txtRanRoot"
        Me.txtRanRoot.Size = New System.Drawing.Size(32, 20)
        Me.txtRanRoot.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(3, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 16)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "&Name Size"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OptCase2
        '
        Me.OptCase2.Location = New System.Drawing.Point(196, 9)
        Me.OptCase2.Name = "OptCase2"
        Me.OptCase2.Size = New System.Drawing.Size(144, 16)
        Me.OptCase2.TabIndex = 2
        Me.OptCase2.Text = "Make &Sentence Case"
        '
        'optCase1
        '
        Me.optCase1.Location = New System.Drawing.Point(29, 33)
        Me.optCase1.Name = "optCase1"
        Me.optCase1.Size = New System.Drawing.Size(144, 16)
        Me.optCase1.TabIndex = 1
        Me.optCase1.Text = "Make All &Lower Case"
        '
        'optCase0
        '
        Me.optCase0.Checked = True
        Me.optCase0.Location = New System.Drawing.Point(29, 9)
        Me.optCase0.Name = "optCase0"
        Me.optCase0.Size = New System.Drawing.Size(144, 16)
        Me.optCase0.TabIndex = 0
        Me.optCase0.TabStop = True
        Me.optCase0.Text = "Make All &Upper Case"
        '
        'List2
        '
        Me.List2.AllowDrop = True
        Me.List2.Location = New System.Drawing.Point(7, 32)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(105, 21)
        Me.List2.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(146, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 16)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Date &Format"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 16)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "&Date Type"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExtChar
        '
        Me.txtExtChar.Location = New System.Drawing.Point(100, 30)
        Me.txtExtChar.Name = "txtExtChar"
        Me.txtExtChar.Size = New System.Drawing.Size(61, 20)
        Me.txtExtChar.TabIndex = 3
        Me.txtExtChar.Text = "_"
        '
        'txtExtSize
        '
        Me.txtExtSize.Location = New System.Drawing.Point(100, 6)
        Me.txtExtSize.Name = "txtExtSize"
        Me.txtExtSize.Size = New System.Drawing.Size(61, 20)
        Me.txtExtSize.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(3, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(91, 16)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "&With Character"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(3, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "&To Length"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTruSize
        '
        Me.txtTruSize.Location = New System.Drawing.Point(83, 9)
        Me.txtTruSize.Name = "txtTruSize"
        Me.txtTruSize.Size = New System.Drawing.Size(49, 20)
        Me.txtTruSize.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(3, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(73, 16)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "&At Position"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdHelp
        '
        Me.HelpProvider1.SetHelpString(Me.cmdHelp, "Display help for BFR")
        Me.cmdHelp.Location = New System.Drawing.Point(215, 8)
        Me.cmdHelp.Name = "cmdHelp"
        Me.HelpProvider1.SetShowHelp(Me.cmdHelp, True)
        Me.cmdHelp.Size = New System.Drawing.Size(64, 24)
        Me.cmdHelp.TabIndex = 38
        Me.cmdHelp.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.cmdHelp, "Show help for BFR")
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.Location = New System.Drawing.Point(11, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(180, 28)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "&Select Folder"
        Me.ToolTip1.SetToolTip(Me.Button1, "Open the folder selection window")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lstFile
        '
        Me.lstFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstFile.CausesValidation = False
        Me.lstFile.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FileName, Me.FileDate, Me.FileSize, Me.FilePath})
        Me.lstFile.FullRowSelect = True
        Me.lstFile.HideSelection = False
        Me.lstFile.Location = New System.Drawing.Point(6, 187)
        Me.lstFile.Name = "lstFile"
        Me.lstFile.ShowGroups = False
        Me.lstFile.Size = New System.Drawing.Size(414, 256)
        Me.lstFile.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstFile.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.lstFile, "List of files to be considered for renaming.  Note that not " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all these files may be eligible f" & _
                "or renaming, depending on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the naming rule and options selected. ")
        Me.lstFile.UseCompatibleStateImageBehavior = False
        Me.lstFile.View = System.Windows.Forms.View.List
        '
        'FileName
        '
        Me.FileName.Text = "File Name"
        Me.FileName.Width = 200
        '
        'FileDate
        '
        Me.FileDate.Text = "Date"
        Me.FileDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FileDate.Width = 100
        '
        'FileSize
        '
        Me.FileSize.Text = "Size"
        Me.FileSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FileSize.Width = 100
        '
        'FilePath
        '
        Me.FilePath.Text = ""
        Me.FilePath.Width = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCont)
        Me.GroupBox2.Controls.Add(Me.chkHalt)
        Me.HelpProvider1.SetHelpString(Me.GroupBox2, resources.GetString("GroupBox2.HelpString"))
        Me.GroupBox2.Location = New System.Drawing.Point(598, 122)
        Me.GroupBox2.Name = "GroupBox2"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox2, True)
        Me.GroupBox2.Size = New System.Drawing.Size(180, 35)
        Me.GroupBox2.TabIndex = 44
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "R&ename Error"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "Select whether the rule applies to the filename root, the extension, or both")
        '
        'chkCont
        '
        Me.chkCont.AutoSize = True
        Me.chkCont.Checked = True
        Me.chkCont.Location = New System.Drawing.Point(70, 15)
        Me.chkCont.Name = "chkCont"
        Me.chkCont.Size = New System.Drawing.Size(67, 17)
        Me.chkCont.TabIndex = 1
        Me.chkCont.TabStop = True
        Me.chkCont.Text = "&Continue"
        Me.chkCont.UseVisualStyleBackColor = True
        '
        'chkHalt
        '
        Me.chkHalt.AutoSize = True
        Me.chkHalt.Location = New System.Drawing.Point(6, 15)
        Me.chkHalt.Name = "chkHalt"
        Me.chkHalt.Size = New System.Drawing.Size(44, 17)
        Me.chkHalt.TabIndex = 0
        Me.chkHalt.Text = "&Halt"
        Me.chkHalt.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "BFRHelp.chm"
        '
        'txtDirN
        '
        Me.txtDirN.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Folder", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtDirN.Location = New System.Drawing.Point(11, 42)
        Me.txtDirN.Name = "txtDirN"
        Me.txtDirN.Size = New System.Drawing.Size(410, 20)
        Me.txtDirN.TabIndex = 40
        Me.txtDirN.Text = My.MySettings.Default.Folder
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNewFile)
        Me.GroupBox1.Controls.Add(Me.cmdNewFile)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.txtRegEx)
        Me.GroupBox1.Controls.Add(Me.chkRegEx)
        Me.GroupBox1.Location = New System.Drawing.Point(139, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(282, 86)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        '
        'txtNewFile
        '
        Me.txtNewFile.Location = New System.Drawing.Point(200, 59)
        Me.txtNewFile.Name = "txtNewFile"
        Me.txtNewFile.Size = New System.Drawing.Size(76, 20)
        Me.txtNewFile.TabIndex = 11
        '
        'cmdNewFile
        '
        Me.cmdNewFile.Location = New System.Drawing.Point(134, 57)
        Me.cmdNewFile.Name = "cmdNewFile"
        Me.cmdNewFile.Size = New System.Drawing.Size(60, 23)
        Me.cmdNewFile.TabIndex = 10
        Me.cmdNewFile.Text = "Save As"
        Me.cmdNewFile.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.AllowDrop = True
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(134, 30)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(142, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'txtRegEx
        '
        Me.txtRegEx.Location = New System.Drawing.Point(15, 30)
        Me.txtRegEx.Name = "txtRegEx"
        Me.txtRegEx.Size = New System.Drawing.Size(113, 20)
        Me.txtRegEx.TabIndex = 1
        '
        'chkRegEx
        '
        Me.chkRegEx.AutoSize = True
        Me.chkRegEx.Location = New System.Drawing.Point(15, 9)
        Me.chkRegEx.Name = "chkRegEx"
        Me.chkRegEx.Size = New System.Drawing.Size(139, 17)
        Me.chkRegEx.TabIndex = 0
        Me.chkRegEx.Text = "Use Regular Expression"
        Me.chkRegEx.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Controls.Add(Me.TabRule0)
        Me.TabControl1.Controls.Add(Me.TabRule1)
        Me.TabControl1.Controls.Add(Me.TabRule2)
        Me.TabControl1.Controls.Add(Me.TabRule3)
        Me.TabControl1.Controls.Add(Me.TabRule4)
        Me.TabControl1.Controls.Add(Me.TabRule5)
        Me.TabControl1.Controls.Add(Me.TabRule10)
        Me.TabControl1.Controls.Add(Me.TabRule6)
        Me.TabControl1.Controls.Add(Me.TabRule7)
        Me.TabControl1.Controls.Add(Me.TabRule8)
        Me.TabControl1.Controls.Add(Me.TabRule9)
        Me.TabControl1.Controls.Add(Me.TabRule11)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(427, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(356, 108)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 43
        '
        'TabRule0
        '
        Me.TabRule0.Controls.Add(Me.txtChgTo)
        Me.TabRule0.Controls.Add(Me.Label1)
        Me.TabRule0.Controls.Add(Me.txtChgFr)
        Me.TabRule0.Controls.Add(Me.Label2)
        Me.TabRule0.Location = New System.Drawing.Point(4, 25)
        Me.TabRule0.Name = "TabRule0"
        Me.TabRule0.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRule0.Size = New System.Drawing.Size(348, 79)
        Me.TabRule0.TabIndex = 0
        Me.TabRule0.Text = "Change"
        Me.TabRule0.UseVisualStyleBackColor = True
        '
        'TabRule1
        '
        Me.TabRule1.Controls.Add(Me.txtInsTo)
        Me.TabRule1.Controls.Add(Me.txtInsFr)
        Me.TabRule1.Controls.Add(Me.Label7)
        Me.TabRule1.Controls.Add(Me.Label6)
        Me.TabRule1.Location = New System.Drawing.Point(4, 25)
        Me.TabRule1.Name = "TabRule1"
        Me.TabRule1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRule1.Size = New System.Drawing.Size(348, 79)
        Me.TabRule1.TabIndex = 1
        Me.TabRule1.Text = "Insert"
        Me.TabRule1.UseVisualStyleBackColor = True
        '
        'TabRule2
        '
        Me.TabRule2.Controls.Add(Me.Label5)
        Me.TabRule2.Controls.Add(Me.Label4)
        Me.TabRule2.Controls.Add(Me.txtDelTo)
        Me.TabRule2.Controls.Add(Me.Label3)
        Me.TabRule2.Controls.Add(Me.txtDelFr)
        Me.TabRule2.Location = New System.Drawing.Point(4, 25)
        Me.TabRule2.Name = "TabRule2"
        Me.TabRule2.Size = New System.Drawing.Size(348, 79)
        Me.TabRule2.TabIndex = 2
        Me.TabRule2.Text = "Delete"
        Me.TabRule2.UseVisualStyleBackColor = True
        '
        'TabRule3
        '
        Me.TabRule3.Controls.Add(Me.txtRepTo)
        Me.TabRule3.Controls.Add(Me.Label10)
        Me.TabRule3.Controls.Add(Me.txtRepFr)
        Me.TabRule3.Controls.Add(Me.Label9)
        Me.TabRule3.Location = New System.Drawing.Point(4, 25)
        Me.TabRule3.Name = "TabRule3"
        Me.TabRule3.Size = New System.Drawing.Size(348, 79)
        Me.TabRule3.TabIndex = 3
        Me.TabRule3.Text = "Replace"
        Me.TabRule3.UseVisualStyleBackColor = True
        '
        'TabRule4
        '
        Me.TabRule4.Controls.Add(Me.txtAppFr)
        Me.TabRule4.Controls.Add(Me.Label11)
        Me.TabRule4.Location = New System.Drawing.Point(4, 25)
        Me.TabRule4.Name = "TabRule4"
        Me.TabRule4.Size = New System.Drawing.Size(348, 79)
        Me.TabRule4.TabIndex = 4
        Me.TabRule4.Text = "Append"
        Me.TabRule4.UseVisualStyleBackColor = True
        '
        'TabRule5
        '
        Me.TabRule5.Controls.Add(Me.txtPreFr)
        Me.TabRule5.Controls.Add(Me.Label8)
        Me.TabRule5.Location = New System.Drawing.Point(4, 25)
        Me.TabRule5.Name = "TabRule5"
        Me.TabRule5.Size = New System.Drawing.Size(348, 79)
        Me.TabRule5.TabIndex = 5
        Me.TabRule5.Text = "Prepend"
        Me.TabRule5.UseVisualStyleBackColor = True
        '
        'TabRule10
        '
        Me.TabRule10.Controls.Add(Me.txtExtChar)
        Me.TabRule10.Controls.Add(Me.Label22)
        Me.TabRule10.Controls.Add(Me.txtExtSize)
        Me.TabRule10.Controls.Add(Me.Label19)
        Me.TabRule10.Location = New System.Drawing.Point(4, 25)
        Me.TabRule10.Name = "TabRule10"
        Me.TabRule10.Size = New System.Drawing.Size(348, 79)
        Me.TabRule10.TabIndex = 10
        Me.TabRule10.Text = "Extend"
        Me.TabRule10.UseVisualStyleBackColor = True
        '
        'TabRule6
        '
        Me.TabRule6.Controls.Add(Me.txtSeqSize)
        Me.TabRule6.Controls.Add(Me.txtSeqStub)
        Me.TabRule6.Controls.Add(Me.Label16)
        Me.TabRule6.Controls.Add(Me.Label12)
        Me.TabRule6.Controls.Add(Me.txtSeqIncr)
        Me.TabRule6.Controls.Add(Me.Label13)
        Me.TabRule6.Controls.Add(Me.Label15)
        Me.TabRule6.Controls.Add(Me.txtSeqExtn)
        Me.TabRule6.Controls.Add(Me.txtSeqStart)
        Me.TabRule6.Controls.Add(Me.Label14)
        Me.TabRule6.Location = New System.Drawing.Point(4, 25)
        Me.TabRule6.Name = "TabRule6"
        Me.TabRule6.Size = New System.Drawing.Size(348, 79)
        Me.TabRule6.TabIndex = 6
        Me.TabRule6.Text = "Sequential"
        Me.TabRule6.UseVisualStyleBackColor = True
        '
        'TabRule7
        '
        Me.TabRule7.Controls.Add(Me.optRanExtn)
        Me.TabRule7.Controls.Add(Me.Label21)
        Me.TabRule7.Controls.Add(Me.optRanRoot)
        Me.TabRule7.Controls.Add(Me.txtRanRoot)
        Me.TabRule7.Controls.Add(Me.txtRanExtn)
        Me.TabRule7.Controls.Add(Me.Label20)
        Me.TabRule7.Location = New System.Drawing.Point(4, 25)
        Me.TabRule7.Name = "TabRule7"
        Me.TabRule7.Size = New System.Drawing.Size(348, 79)
        Me.TabRule7.TabIndex = 7
        Me.TabRule7.Text = "Randomize"
        Me.TabRule7.UseVisualStyleBackColor = True
        '
        'TabRule8
        '
        Me.TabRule8.Controls.Add(Me.OptCase3)
        Me.TabRule8.Controls.Add(Me.OptCase2)
        Me.TabRule8.Controls.Add(Me.optCase0)
        Me.TabRule8.Controls.Add(Me.optCase1)
        Me.TabRule8.Location = New System.Drawing.Point(4, 25)
        Me.TabRule8.Name = "TabRule8"
        Me.TabRule8.Size = New System.Drawing.Size(348, 79)
        Me.TabRule8.TabIndex = 8
        Me.TabRule8.Text = "Case"
        Me.TabRule8.UseVisualStyleBackColor = True
        '
        'OptCase3
        '
        Me.OptCase3.Location = New System.Drawing.Point(196, 33)
        Me.OptCase3.Name = "OptCase3"
        Me.OptCase3.Size = New System.Drawing.Size(144, 16)
        Me.OptCase3.TabIndex = 3
        Me.OptCase3.Text = "&Capitalise"
        '
        'TabRule9
        '
        Me.TabRule9.Controls.Add(Me.txtDateFormat)
        Me.TabRule9.Controls.Add(Me.cmdSaveDate)
        Me.TabRule9.Controls.Add(Me.ComboBox3)
        Me.TabRule9.Controls.Add(Me.List2)
        Me.TabRule9.Controls.Add(Me.Label17)
        Me.TabRule9.Controls.Add(Me.Label18)
        Me.TabRule9.Location = New System.Drawing.Point(4, 25)
        Me.TabRule9.Name = "TabRule9"
        Me.TabRule9.Size = New System.Drawing.Size(348, 79)
        Me.TabRule9.TabIndex = 9
        Me.TabRule9.Text = "Date"
        Me.TabRule9.UseVisualStyleBackColor = True
        '
        'txtDateFormat
        '
        Me.txtDateFormat.Location = New System.Drawing.Point(229, 33)
        Me.txtDateFormat.Name = "txtDateFormat"
        Me.txtDateFormat.Size = New System.Drawing.Size(112, 20)
        Me.txtDateFormat.TabIndex = 13
        '
        'cmdSaveDate
        '
        Me.cmdSaveDate.Location = New System.Drawing.Point(139, 31)
        Me.cmdSaveDate.Name = "cmdSaveDate"
        Me.cmdSaveDate.Size = New System.Drawing.Size(84, 23)
        Me.cmdSaveDate.TabIndex = 11
        Me.cmdSaveDate.Text = "Add/Remove"
        Me.cmdSaveDate.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.AllowDrop = True
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(229, 6)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(112, 21)
        Me.ComboBox3.TabIndex = 10
        '
        'TabRule11
        '
        Me.TabRule11.Controls.Add(Me.txtTruSize)
        Me.TabRule11.Controls.Add(Me.Label24)
        Me.TabRule11.Location = New System.Drawing.Point(4, 25)
        Me.TabRule11.Name = "TabRule11"
        Me.TabRule11.Size = New System.Drawing.Size(348, 79)
        Me.TabRule11.TabIndex = 11
        Me.TabRule11.Text = "Truncate"
        Me.TabRule11.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtNewName)
        Me.TabPage1.Controls.Add(Me.cmdSaveName)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.RegexBox2)
        Me.TabPage1.Controls.Add(Me.ComboBox2)
        Me.TabPage1.Controls.Add(Me.RegexBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(348, 79)
        Me.TabPage1.TabIndex = 12
        Me.TabPage1.Text = "Regex"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtNewName
        '
        Me.txtNewName.Location = New System.Drawing.Point(237, 39)
        Me.txtNewName.Name = "txtNewName"
        Me.txtNewName.Size = New System.Drawing.Size(103, 20)
        Me.txtNewName.TabIndex = 9
        '
        'cmdSaveName
        '
        Me.cmdSaveName.Location = New System.Drawing.Point(173, 38)
        Me.cmdSaveName.Name = "cmdSaveName"
        Me.cmdSaveName.Size = New System.Drawing.Size(58, 23)
        Me.cmdSaveName.TabIndex = 8
        Me.cmdSaveName.Text = "Save As"
        Me.cmdSaveName.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(5, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 13)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "Replace"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(5, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Search"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RegexBox2
        '
        Me.RegexBox2.Location = New System.Drawing.Point(59, 39)
        Me.RegexBox2.Name = "RegexBox2"
        Me.RegexBox2.Size = New System.Drawing.Size(108, 20)
        Me.RegexBox2.TabIndex = 5
        '
        'ComboBox2
        '
        Me.ComboBox2.AllowDrop = True
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(173, 11)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(167, 21)
        Me.ComboBox2.TabIndex = 4
        '
        'RegexBox1
        '
        Me.RegexBox1.Location = New System.Drawing.Point(59, 11)
        Me.RegexBox1.Name = "RegexBox1"
        Me.RegexBox1.Size = New System.Drawing.Size(108, 20)
        Me.RegexBox1.TabIndex = 3
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(65, 212)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(302, 97)
        Me.TextBox1.TabIndex = 45
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'BFR
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(783, 447)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lstFile)
        Me.Controls.Add(Me.txtDirN)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdAbout)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdRename)
        Me.Controls.Add(Me.cmdBuild)
        Me.Controls.Add(Me.grpApply)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.txtSelected)
        Me.Controls.Add(Me.txtCount)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblSelected)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.btnUntagAll)
        Me.Controls.Add(Me.btnTagAll)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.lstRenameTo)
        Me.Controls.Add(Me.lstRenameFr)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FormLocn", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.FormLocn
        Me.MaximizeBox = False
        Me.Name = "BFR"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "BFR - Bulk File Rename Utility"
        Me.grpApply.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabRule0.ResumeLayout(False)
        Me.TabRule0.PerformLayout()
        Me.TabRule1.ResumeLayout(False)
        Me.TabRule1.PerformLayout()
        Me.TabRule2.ResumeLayout(False)
        Me.TabRule2.PerformLayout()
        Me.TabRule3.ResumeLayout(False)
        Me.TabRule3.PerformLayout()
        Me.TabRule4.ResumeLayout(False)
        Me.TabRule4.PerformLayout()
        Me.TabRule5.ResumeLayout(False)
        Me.TabRule5.PerformLayout()
        Me.TabRule10.ResumeLayout(False)
        Me.TabRule10.PerformLayout()
        Me.TabRule6.ResumeLayout(False)
        Me.TabRule6.PerformLayout()
        Me.TabRule7.ResumeLayout(False)
        Me.TabRule7.PerformLayout()
        Me.TabRule8.ResumeLayout(False)
        Me.TabRule9.ResumeLayout(False)
        Me.TabRule9.PerformLayout()
        Me.TabRule11.ResumeLayout(False)
        Me.TabRule11.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region "Form Object Declarations"
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents txtSelected As System.Windows.Forms.TextBox
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnTagAll As System.Windows.Forms.Button
    Friend WithEvents btnUntagAll As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents grpApply As System.Windows.Forms.GroupBox
    Friend WithEvents chkRoot As System.Windows.Forms.CheckBox
    Friend WithEvents chkExt As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdBuild As System.Windows.Forms.Button
    Friend WithEvents cmdRename As System.Windows.Forms.Button
    Friend WithEvents txtChgTo As System.Windows.Forms.TextBox
    Friend WithEvents txtChgFr As System.Windows.Forms.TextBox
    Friend WithEvents lstRenameFr As System.Windows.Forms.ListBox
    Friend WithEvents lstRenameTo As System.Windows.Forms.ListBox
    Friend WithEvents txtDelTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDelFr As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtInsFr As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtInsTo As System.Windows.Forms.TextBox
    Friend WithEvents txtRepTo As System.Windows.Forms.TextBox
    Friend WithEvents txtRepFr As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAppFr As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPreFr As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtSeqSize As System.Windows.Forms.TextBox
    Friend WithEvents txtSeqIncr As System.Windows.Forms.TextBox
    Friend WithEvents txtSeqStart As System.Windows.Forms.TextBox
    Friend WithEvents txtSeqExtn As System.Windows.Forms.TextBox
    Friend WithEvents txtSeqStub As System.Windows.Forms.TextBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAbout As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtRanExtn As System.Windows.Forms.TextBox
    Friend WithEvents txtRanRoot As System.Windows.Forms.TextBox
    Friend WithEvents optRanRoot As System.Windows.Forms.CheckBox
    Friend WithEvents optRanExtn As System.Windows.Forms.CheckBox
    Friend WithEvents optCase0 As System.Windows.Forms.RadioButton
    Friend WithEvents optCase1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptCase2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents List2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtTruSize As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtExtSize As System.Windows.Forms.TextBox
    Friend WithEvents txtExtChar As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lstFile As System.Windows.Forms.ListView
    Friend WithEvents FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDirN As System.Windows.Forms.TextBox
    Friend WithEvents chkRegEx As System.Windows.Forms.CheckBox
    Friend WithEvents txtRegEx As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabRule0 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule1 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule2 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule3 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule4 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule5 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule6 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule7 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule8 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule9 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule10 As System.Windows.Forms.TabPage
    Friend WithEvents TabRule11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents OptCase3 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents RegexBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RegexBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCont As System.Windows.Forms.RadioButton
    Friend WithEvents chkHalt As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtNewFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdNewFile As System.Windows.Forms.Button
    Friend WithEvents txtNewName As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveName As System.Windows.Forms.Button
    Friend WithEvents FilePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdSaveDate As System.Windows.Forms.Button
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDateFormat As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
#End Region
End Class
