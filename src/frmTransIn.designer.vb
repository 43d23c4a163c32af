<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransIn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransIn))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelp_FieldProc = New System.Windows.Forms.MenuItem
        Me.mnuHelp_TransInHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelp_About = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuNewPlot = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuOpenParamFile = New System.Windows.Forms.MenuItem
        Me.mnuOpenSettingsFile = New System.Windows.Forms.MenuItem
        Me.mnuSetDataPath = New System.Windows.Forms.MenuItem
        Me.MenuUtilities = New System.Windows.Forms.MenuItem
        Me.menuUtil_PlotSpecies = New System.Windows.Forms.MenuItem
        Me.menuUtil_FuelProfiles = New System.Windows.Forms.MenuItem
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.tabSetup = New System.Windows.Forms.TabPage
        Me.chkReminders = New System.Windows.Forms.CheckBox
        Me.cmdSettingsFile = New System.Windows.Forms.Button
        Me.lblSettingsFile = New System.Windows.Forms.Label
        Me.txtSettingsFile = New System.Windows.Forms.TextBox
        Me.cmdEditPlot = New System.Windows.Forms.Button
        Me.lblIXVAROCopyright = New System.Windows.Forms.Label
        Me.lblEditFile = New System.Windows.Forms.Label
        Me.txtEditFile = New System.Windows.Forms.TextBox
        Me.chkValidation = New System.Windows.Forms.CheckBox
        Me.txtDataPath = New System.Windows.Forms.TextBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblDataPath = New System.Windows.Forms.Label
        Me.cmdSetDataPath = New System.Windows.Forms.Button
        Me.cmdParamFile = New System.Windows.Forms.Button
        Me.lblParamFile = New System.Windows.Forms.Label
        Me.txtParamFile = New System.Windows.Forms.TextBox
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.lblTransectPoints = New System.Windows.Forms.Label
        Me.cboTransectPoints = New System.Windows.Forms.ComboBox
        Me.cboInterval = New System.Windows.Forms.ComboBox
        Me.txtGPSTarget = New System.Windows.Forms.TextBox
        Me.lblGPSTarget = New System.Windows.Forms.Label
        Me.txtPolygon = New System.Windows.Forms.TextBox
        Me.lblPolygon = New System.Windows.Forms.Label
        Me.lblStartDirection = New System.Windows.Forms.Label
        Me.cboStartDirection = New System.Windows.Forms.ComboBox
        Me.lblCrew = New System.Windows.Forms.Label
        Me.lblInterval = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblAzimuth = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.txtAzimuth = New System.Windows.Forms.TextBox
        Me.txtCrew = New System.Windows.Forms.TextBox
        Me.tabSite = New System.Windows.Forms.TabPage
        Me.txtGPSWaypoint = New System.Windows.Forms.TextBox
        Me.lblGPSWaypoint = New System.Windows.Forms.Label
        Me.txtPhoto = New System.Windows.Forms.TextBox
        Me.lblPhoto = New System.Windows.Forms.Label
        Me.lblAspect = New System.Windows.Forms.Label
        Me.lblSlope = New System.Windows.Forms.Label
        Me.lblElevation = New System.Windows.Forms.Label
        Me.txtAspect = New System.Windows.Forms.TextBox
        Me.txtSlope = New System.Windows.Forms.TextBox
        Me.txtElevation = New System.Windows.Forms.TextBox
        Me.lblLongitude = New System.Windows.Forms.Label
        Me.txtLongitude = New System.Windows.Forms.TextBox
        Me.txtLatitude = New System.Windows.Forms.TextBox
        Me.lblLatitude = New System.Windows.Forms.Label
        Me.tabUser = New System.Windows.Forms.TabPage
        Me.tclSiteChar = New System.Windows.Forms.TabControl
        Me.TabUser1 = New System.Windows.Forms.TabPage
        Me.lblUser1Title = New System.Windows.Forms.Label
        Me.lblField12 = New System.Windows.Forms.Label
        Me.lblField14 = New System.Windows.Forms.Label
        Me.lblField13 = New System.Windows.Forms.Label
        Me.lblField11 = New System.Windows.Forms.Label
        Me.cboField14 = New System.Windows.Forms.ComboBox
        Me.cboField11 = New System.Windows.Forms.ComboBox
        Me.cboField12 = New System.Windows.Forms.ComboBox
        Me.cboField13 = New System.Windows.Forms.ComboBox
        Me.TabUser2 = New System.Windows.Forms.TabPage
        Me.cboField21 = New System.Windows.Forms.ComboBox
        Me.lblField21 = New System.Windows.Forms.Label
        Me.lblUser2Title = New System.Windows.Forms.Label
        Me.cboField24 = New System.Windows.Forms.ComboBox
        Me.cboField23 = New System.Windows.Forms.ComboBox
        Me.cboField22 = New System.Windows.Forms.ComboBox
        Me.lblField23 = New System.Windows.Forms.Label
        Me.lblField24 = New System.Windows.Forms.Label
        Me.lblField22 = New System.Windows.Forms.Label
        Me.tabTransect = New System.Windows.Forms.TabPage
        Me.txtEntryHght = New System.Windows.Forms.TextBox
        Me.cmdClearRow = New System.Windows.Forms.Button
        Me.txtEntrySP = New System.Windows.Forms.TextBox
        Me.cboCanopyPos = New System.Windows.Forms.ComboBox
        Me.cmdRowEnter = New System.Windows.Forms.Button
        Me.txtEntryCD = New System.Windows.Forms.TextBox
        Me.txtEntryCP = New System.Windows.Forms.TextBox
        Me.txtEntryDBH = New System.Windows.Forms.TextBox
        Me.txtEntryPNT = New System.Windows.Forms.TextBox
        Me.grdTransect = New System.Windows.Forms.ListView
        Me.PNT = New System.Windows.Forms.ColumnHeader
        Me.SP = New System.Windows.Forms.ColumnHeader
        Me.DBH = New System.Windows.Forms.ColumnHeader
        Me.CD = New System.Windows.Forms.ColumnHeader
        Me.CP = New System.Windows.Forms.ColumnHeader
        Me.HT = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.cmEdit = New System.Windows.Forms.MenuItem
        Me.cmDelete = New System.Windows.Forms.MenuItem
        Me.cmInsertHere = New System.Windows.Forms.MenuItem
        Me.tabComment = New System.Windows.Forms.TabPage
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtPlotID = New System.Windows.Forms.TextBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.ComboBox9 = New System.Windows.Forms.ComboBox
        Me.ComboBox10 = New System.Windows.Forms.ComboBox
        Me.ComboBox11 = New System.Windows.Forms.ComboBox
        Me.ComboBox12 = New System.Windows.Forms.ComboBox
        Me.TabControl.SuspendLayout()
        Me.tabSetup.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.tabSite.SuspendLayout()
        Me.tabUser.SuspendLayout()
        Me.tclSiteChar.SuspendLayout()
        Me.TabUser1.SuspendLayout()
        Me.TabUser2.SuspendLayout()
        Me.tabTransect.SuspendLayout()
        Me.tabComment.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuUtilities})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExit, Me.mnuHelp, Me.mnuSave, Me.mnuNewPlot, Me.mnuEdit, Me.mnuOpenParamFile, Me.mnuOpenSettingsFile, Me.mnuSetDataPath})
        Me.MenuItem1.Text = "TransIn Menu"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 0
        Me.mnuExit.Text = "Exit"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 1
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp_FieldProc, Me.mnuHelp_TransInHelp, Me.mnuHelp_About})
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelp_FieldProc
        '
        Me.mnuHelp_FieldProc.Index = 0
        Me.mnuHelp_FieldProc.Text = "Field Procedures"
        '
        'mnuHelp_TransInHelp
        '
        Me.mnuHelp_TransInHelp.Index = 1
        Me.mnuHelp_TransInHelp.Text = "TransIn Help"
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Index = 2
        Me.mnuHelp_About.Text = "About TransIn"
        '
        'mnuSave
        '
        Me.mnuSave.Index = 2
        Me.mnuSave.Text = "Save Plot"
        '
        'mnuNewPlot
        '
        Me.mnuNewPlot.Index = 3
        Me.mnuNewPlot.Text = "New Plot"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 4
        Me.mnuEdit.Text = "Edit Plot"
        '
        'mnuOpenParamFile
        '
        Me.mnuOpenParamFile.Index = 5
        Me.mnuOpenParamFile.Text = "Open Parameter File"
        '
        'mnuOpenSettingsFile
        '
        Me.mnuOpenSettingsFile.Index = 6
        Me.mnuOpenSettingsFile.Text = "Open Settings File"
        '
        'mnuSetDataPath
        '
        Me.mnuSetDataPath.Index = 7
        Me.mnuSetDataPath.Text = "Set Data Folder"
        '
        'MenuUtilities
        '
        Me.MenuUtilities.Index = 1
        Me.MenuUtilities.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuUtil_PlotSpecies, Me.menuUtil_FuelProfiles})
        Me.MenuUtilities.Text = "Utilities"
        '
        'menuUtil_PlotSpecies
        '
        Me.menuUtil_PlotSpecies.Index = 0
        Me.menuUtil_PlotSpecies.Text = "Species List"
        '
        'menuUtil_FuelProfiles
        '
        Me.menuUtil_FuelProfiles.Index = 1
        Me.menuUtil_FuelProfiles.Text = "Fuel Profiles"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.tabSetup)
        Me.TabControl.Controls.Add(Me.tabHeader)
        Me.TabControl.Controls.Add(Me.tabSite)
        Me.TabControl.Controls.Add(Me.tabUser)
        Me.TabControl.Controls.Add(Me.tabTransect)
        Me.TabControl.Controls.Add(Me.tabComment)
        Me.TabControl.Location = New System.Drawing.Point(0, 26)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(275, 239)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'tabSetup
        '
        Me.tabSetup.Controls.Add(Me.chkReminders)
        Me.tabSetup.Controls.Add(Me.cmdSettingsFile)
        Me.tabSetup.Controls.Add(Me.lblSettingsFile)
        Me.tabSetup.Controls.Add(Me.txtSettingsFile)
        Me.tabSetup.Controls.Add(Me.cmdEditPlot)
        Me.tabSetup.Controls.Add(Me.lblIXVAROCopyright)
        Me.tabSetup.Controls.Add(Me.lblEditFile)
        Me.tabSetup.Controls.Add(Me.txtEditFile)
        Me.tabSetup.Controls.Add(Me.chkValidation)
        Me.tabSetup.Controls.Add(Me.txtDataPath)
        Me.tabSetup.Controls.Add(Me.lblVersion)
        Me.tabSetup.Controls.Add(Me.lblDataPath)
        Me.tabSetup.Controls.Add(Me.cmdSetDataPath)
        Me.tabSetup.Controls.Add(Me.cmdParamFile)
        Me.tabSetup.Controls.Add(Me.lblParamFile)
        Me.tabSetup.Controls.Add(Me.txtParamFile)
        Me.tabSetup.Location = New System.Drawing.Point(4, 22)
        Me.tabSetup.Name = "tabSetup"
        Me.tabSetup.Size = New System.Drawing.Size(267, 213)
        Me.tabSetup.TabIndex = 0
        Me.tabSetup.Text = "Setup"
        '
        'chkReminders
        '
        Me.chkReminders.Checked = True
        Me.chkReminders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReminders.Location = New System.Drawing.Point(121, 109)
        Me.chkReminders.Name = "chkReminders"
        Me.chkReminders.Size = New System.Drawing.Size(110, 18)
        Me.chkReminders.TabIndex = 37
        Me.chkReminders.Text = "Reminders On"
        '
        'cmdSettingsFile
        '
        Me.cmdSettingsFile.Location = New System.Drawing.Point(237, 57)
        Me.cmdSettingsFile.Name = "cmdSettingsFile"
        Me.cmdSettingsFile.Size = New System.Drawing.Size(27, 21)
        Me.cmdSettingsFile.TabIndex = 36
        Me.cmdSettingsFile.Text = "..."
        '
        'lblSettingsFile
        '
        Me.lblSettingsFile.Location = New System.Drawing.Point(7, 57)
        Me.lblSettingsFile.Name = "lblSettingsFile"
        Me.lblSettingsFile.Size = New System.Drawing.Size(55, 21)
        Me.lblSettingsFile.TabIndex = 38
        Me.lblSettingsFile.Text = "Settings"
        '
        'txtSettingsFile
        '
        Me.txtSettingsFile.Location = New System.Drawing.Point(63, 57)
        Me.txtSettingsFile.Name = "txtSettingsFile"
        Me.txtSettingsFile.Size = New System.Drawing.Size(168, 20)
        Me.txtSettingsFile.TabIndex = 33
        Me.txtSettingsFile.TabStop = False
        '
        'cmdEditPlot
        '
        Me.cmdEditPlot.Location = New System.Drawing.Point(237, 84)
        Me.cmdEditPlot.Name = "cmdEditPlot"
        Me.cmdEditPlot.Size = New System.Drawing.Size(27, 21)
        Me.cmdEditPlot.TabIndex = 26
        Me.cmdEditPlot.Text = "..."
        '
        'lblIXVAROCopyright
        '
        Me.lblIXVAROCopyright.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.lblIXVAROCopyright.Location = New System.Drawing.Point(15, 127)
        Me.lblIXVAROCopyright.Name = "lblIXVAROCopyright"
        Me.lblIXVAROCopyright.Size = New System.Drawing.Size(77, 13)
        Me.lblIXVAROCopyright.TabIndex = 39
        Me.lblIXVAROCopyright.Text = "G R S, 2011"
        Me.lblIXVAROCopyright.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEditFile
        '
        Me.lblEditFile.Location = New System.Drawing.Point(8, 84)
        Me.lblEditFile.Name = "lblEditFile"
        Me.lblEditFile.Size = New System.Drawing.Size(54, 21)
        Me.lblEditFile.TabIndex = 40
        Me.lblEditFile.Text = "Edit File"
        '
        'txtEditFile
        '
        Me.txtEditFile.Location = New System.Drawing.Point(63, 84)
        Me.txtEditFile.Name = "txtEditFile"
        Me.txtEditFile.Size = New System.Drawing.Size(168, 20)
        Me.txtEditFile.TabIndex = 21
        Me.txtEditFile.TabStop = False
        '
        'chkValidation
        '
        Me.chkValidation.Checked = True
        Me.chkValidation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkValidation.Location = New System.Drawing.Point(8, 109)
        Me.chkValidation.Name = "chkValidation"
        Me.chkValidation.Size = New System.Drawing.Size(102, 16)
        Me.chkValidation.TabIndex = 16
        Me.chkValidation.Text = "Validation On"
        '
        'txtDataPath
        '
        Me.txtDataPath.Location = New System.Drawing.Point(63, 3)
        Me.txtDataPath.Name = "txtDataPath"
        Me.txtDataPath.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtDataPath.Size = New System.Drawing.Size(168, 20)
        Me.txtDataPath.TabIndex = 11
        Me.txtDataPath.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblVersion.Location = New System.Drawing.Point(164, 126)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(69, 15)
        Me.lblVersion.TabIndex = 41
        Me.lblVersion.Text = "V."
        '
        'lblDataPath
        '
        Me.lblDataPath.Location = New System.Drawing.Point(8, 3)
        Me.lblDataPath.Name = "lblDataPath"
        Me.lblDataPath.Size = New System.Drawing.Size(55, 21)
        Me.lblDataPath.TabIndex = 42
        Me.lblDataPath.Text = "Data Dir"
        '
        'cmdSetDataPath
        '
        Me.cmdSetDataPath.Location = New System.Drawing.Point(237, 3)
        Me.cmdSetDataPath.Name = "cmdSetDataPath"
        Me.cmdSetDataPath.Size = New System.Drawing.Size(27, 21)
        Me.cmdSetDataPath.TabIndex = 4
        Me.cmdSetDataPath.Text = "..."
        '
        'cmdParamFile
        '
        Me.cmdParamFile.Location = New System.Drawing.Point(237, 30)
        Me.cmdParamFile.Name = "cmdParamFile"
        Me.cmdParamFile.Size = New System.Drawing.Size(27, 21)
        Me.cmdParamFile.TabIndex = 2
        Me.cmdParamFile.Text = "..."
        '
        'lblParamFile
        '
        Me.lblParamFile.Location = New System.Drawing.Point(7, 30)
        Me.lblParamFile.Name = "lblParamFile"
        Me.lblParamFile.Size = New System.Drawing.Size(55, 21)
        Me.lblParamFile.TabIndex = 43
        Me.lblParamFile.Text = "Params"
        '
        'txtParamFile
        '
        Me.txtParamFile.Location = New System.Drawing.Point(63, 30)
        Me.txtParamFile.Name = "txtParamFile"
        Me.txtParamFile.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtParamFile.Size = New System.Drawing.Size(168, 20)
        Me.txtParamFile.TabIndex = 0
        Me.txtParamFile.TabStop = False
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.lblTransectPoints)
        Me.tabHeader.Controls.Add(Me.cboTransectPoints)
        Me.tabHeader.Controls.Add(Me.cboInterval)
        Me.tabHeader.Controls.Add(Me.txtGPSTarget)
        Me.tabHeader.Controls.Add(Me.lblGPSTarget)
        Me.tabHeader.Controls.Add(Me.txtPolygon)
        Me.tabHeader.Controls.Add(Me.lblPolygon)
        Me.tabHeader.Controls.Add(Me.lblStartDirection)
        Me.tabHeader.Controls.Add(Me.cboStartDirection)
        Me.tabHeader.Controls.Add(Me.lblCrew)
        Me.tabHeader.Controls.Add(Me.lblInterval)
        Me.tabHeader.Controls.Add(Me.DateTimePicker1)
        Me.tabHeader.Controls.Add(Me.lblDate)
        Me.tabHeader.Controls.Add(Me.lblAzimuth)
        Me.tabHeader.Controls.Add(Me.txtDate)
        Me.tabHeader.Controls.Add(Me.txtAzimuth)
        Me.tabHeader.Controls.Add(Me.txtCrew)
        Me.tabHeader.Location = New System.Drawing.Point(4, 22)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(267, 213)
        Me.tabHeader.TabIndex = 1
        Me.tabHeader.Text = "Header"
        '
        'lblTransectPoints
        '
        Me.lblTransectPoints.Location = New System.Drawing.Point(119, 60)
        Me.lblTransectPoints.Name = "lblTransectPoints"
        Me.lblTransectPoints.Size = New System.Drawing.Size(39, 20)
        Me.lblTransectPoints.TabIndex = 0
        Me.lblTransectPoints.Tag = "8"
        Me.lblTransectPoints.Text = "Pt/Tr"
        '
        'cboTransectPoints
        '
        Me.cboTransectPoints.Items.AddRange(New Object() {"100", "50"})
        Me.cboTransectPoints.Location = New System.Drawing.Point(164, 58)
        Me.cboTransectPoints.Name = "cboTransectPoints"
        Me.cboTransectPoints.Size = New System.Drawing.Size(49, 21)
        Me.cboTransectPoints.TabIndex = 7
        '
        'cboInterval
        '
        Me.cboInterval.Items.AddRange(New Object() {"15", "12", "9", "6", "3"})
        Me.cboInterval.Location = New System.Drawing.Point(56, 58)
        Me.cboInterval.Name = "cboInterval"
        Me.cboInterval.Size = New System.Drawing.Size(40, 21)
        Me.cboInterval.TabIndex = 6
        '
        'txtGPSTarget
        '
        Me.txtGPSTarget.Location = New System.Drawing.Point(82, 86)
        Me.txtGPSTarget.Name = "txtGPSTarget"
        Me.txtGPSTarget.Size = New System.Drawing.Size(131, 20)
        Me.txtGPSTarget.TabIndex = 8
        Me.txtGPSTarget.Text = " "
        '
        'lblGPSTarget
        '
        Me.lblGPSTarget.Location = New System.Drawing.Point(9, 86)
        Me.lblGPSTarget.Name = "lblGPSTarget"
        Me.lblGPSTarget.Size = New System.Drawing.Size(72, 20)
        Me.lblGPSTarget.TabIndex = 9
        Me.lblGPSTarget.Tag = "10"
        Me.lblGPSTarget.Text = "GPS Target"
        '
        'txtPolygon
        '
        Me.txtPolygon.Location = New System.Drawing.Point(82, 114)
        Me.txtPolygon.Name = "txtPolygon"
        Me.txtPolygon.Size = New System.Drawing.Size(131, 20)
        Me.txtPolygon.TabIndex = 9
        Me.txtPolygon.Text = " "
        '
        'lblPolygon
        '
        Me.lblPolygon.Location = New System.Drawing.Point(10, 114)
        Me.lblPolygon.Name = "lblPolygon"
        Me.lblPolygon.Size = New System.Drawing.Size(66, 20)
        Me.lblPolygon.TabIndex = 10
        Me.lblPolygon.Tag = "10"
        Me.lblPolygon.Text = "Polygon"
        '
        'lblStartDirection
        '
        Me.lblStartDirection.Location = New System.Drawing.Point(9, 30)
        Me.lblStartDirection.Name = "lblStartDirection"
        Me.lblStartDirection.Size = New System.Drawing.Size(41, 20)
        Me.lblStartDirection.TabIndex = 11
        Me.lblStartDirection.Tag = "8"
        Me.lblStartDirection.Text = "Start"
        '
        'cboStartDirection
        '
        Me.cboStartDirection.Items.AddRange(New Object() {"N", "NE", "E", "SE", "S", "SW", "W", "NW"})
        Me.cboStartDirection.Location = New System.Drawing.Point(56, 30)
        Me.cboStartDirection.Name = "cboStartDirection"
        Me.cboStartDirection.Size = New System.Drawing.Size(40, 21)
        Me.cboStartDirection.TabIndex = 4
        '
        'lblCrew
        '
        Me.lblCrew.Location = New System.Drawing.Point(10, 4)
        Me.lblCrew.Name = "lblCrew"
        Me.lblCrew.Size = New System.Drawing.Size(33, 20)
        Me.lblCrew.TabIndex = 12
        Me.lblCrew.Tag = "4"
        Me.lblCrew.Text = "Crew"
        '
        'lblInterval
        '
        Me.lblInterval.Location = New System.Drawing.Point(9, 60)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(41, 20)
        Me.lblInterval.TabIndex = 13
        Me.lblInterval.Tag = "8"
        Me.lblInterval.Text = "Intvl"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(215, 2)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(16, 20)
        Me.DateTimePicker1.TabIndex = 5
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(117, 4)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(34, 20)
        Me.lblDate.TabIndex = 14
        Me.lblDate.Tag = "4"
        Me.lblDate.Text = "Date"
        '
        'lblAzimuth
        '
        Me.lblAzimuth.Location = New System.Drawing.Point(119, 32)
        Me.lblAzimuth.Name = "lblAzimuth"
        Me.lblAzimuth.Size = New System.Drawing.Size(39, 20)
        Me.lblAzimuth.TabIndex = 15
        Me.lblAzimuth.Tag = "8"
        Me.lblAzimuth.Text = "Azmth"
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(151, 3)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(62, 20)
        Me.txtDate.TabIndex = 3
        Me.txtDate.Text = " "
        '
        'txtAzimuth
        '
        Me.txtAzimuth.Location = New System.Drawing.Point(164, 31)
        Me.txtAzimuth.Name = "txtAzimuth"
        Me.txtAzimuth.Size = New System.Drawing.Size(49, 20)
        Me.txtAzimuth.TabIndex = 5
        Me.txtAzimuth.Text = " "
        '
        'txtCrew
        '
        Me.txtCrew.Location = New System.Drawing.Point(43, 3)
        Me.txtCrew.Name = "txtCrew"
        Me.txtCrew.Size = New System.Drawing.Size(67, 20)
        Me.txtCrew.TabIndex = 2
        '
        'tabSite
        '
        Me.tabSite.AutoScroll = True
        Me.tabSite.Controls.Add(Me.txtGPSWaypoint)
        Me.tabSite.Controls.Add(Me.lblGPSWaypoint)
        Me.tabSite.Controls.Add(Me.txtPhoto)
        Me.tabSite.Controls.Add(Me.lblPhoto)
        Me.tabSite.Controls.Add(Me.lblAspect)
        Me.tabSite.Controls.Add(Me.lblSlope)
        Me.tabSite.Controls.Add(Me.lblElevation)
        Me.tabSite.Controls.Add(Me.txtAspect)
        Me.tabSite.Controls.Add(Me.txtSlope)
        Me.tabSite.Controls.Add(Me.txtElevation)
        Me.tabSite.Controls.Add(Me.lblLongitude)
        Me.tabSite.Controls.Add(Me.txtLongitude)
        Me.tabSite.Controls.Add(Me.txtLatitude)
        Me.tabSite.Controls.Add(Me.lblLatitude)
        Me.tabSite.Location = New System.Drawing.Point(4, 22)
        Me.tabSite.Name = "tabSite"
        Me.tabSite.Size = New System.Drawing.Size(267, 213)
        Me.tabSite.TabIndex = 2
        Me.tabSite.Text = "Site"
        '
        'txtGPSWaypoint
        '
        Me.txtGPSWaypoint.Location = New System.Drawing.Point(66, 59)
        Me.txtGPSWaypoint.Name = "txtGPSWaypoint"
        Me.txtGPSWaypoint.Size = New System.Drawing.Size(158, 20)
        Me.txtGPSWaypoint.TabIndex = 13
        Me.txtGPSWaypoint.Text = " "
        '
        'lblGPSWaypoint
        '
        Me.lblGPSWaypoint.Location = New System.Drawing.Point(4, 59)
        Me.lblGPSWaypoint.Name = "lblGPSWaypoint"
        Me.lblGPSWaypoint.Size = New System.Drawing.Size(59, 20)
        Me.lblGPSWaypoint.TabIndex = 14
        Me.lblGPSWaypoint.Tag = "10"
        Me.lblGPSWaypoint.Text = "Waypnt"
        '
        'txtPhoto
        '
        Me.txtPhoto.Location = New System.Drawing.Point(66, 86)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(158, 20)
        Me.txtPhoto.TabIndex = 14
        Me.txtPhoto.Text = " "
        '
        'lblPhoto
        '
        Me.lblPhoto.Location = New System.Drawing.Point(7, 86)
        Me.lblPhoto.Name = "lblPhoto"
        Me.lblPhoto.Size = New System.Drawing.Size(50, 20)
        Me.lblPhoto.TabIndex = 15
        Me.lblPhoto.Tag = "10"
        Me.lblPhoto.Text = "Photo"
        '
        'lblAspect
        '
        Me.lblAspect.Location = New System.Drawing.Point(122, 5)
        Me.lblAspect.Name = "lblAspect"
        Me.lblAspect.Size = New System.Drawing.Size(42, 20)
        Me.lblAspect.TabIndex = 16
        Me.lblAspect.Tag = "7"
        Me.lblAspect.Text = "Aspct"
        '
        'lblSlope
        '
        Me.lblSlope.Location = New System.Drawing.Point(7, 5)
        Me.lblSlope.Name = "lblSlope"
        Me.lblSlope.Size = New System.Drawing.Size(50, 20)
        Me.lblSlope.TabIndex = 17
        Me.lblSlope.Tag = "7"
        Me.lblSlope.Text = "Slope %"
        '
        'lblElevation
        '
        Me.lblElevation.Location = New System.Drawing.Point(122, 32)
        Me.lblElevation.Name = "lblElevation"
        Me.lblElevation.Size = New System.Drawing.Size(42, 20)
        Me.lblElevation.TabIndex = 18
        Me.lblElevation.Tag = "7"
        Me.lblElevation.Text = "Elev ft"
        '
        'txtAspect
        '
        Me.txtAspect.Location = New System.Drawing.Point(170, 4)
        Me.txtAspect.Name = "txtAspect"
        Me.txtAspect.Size = New System.Drawing.Size(54, 20)
        Me.txtAspect.TabIndex = 11
        Me.txtAspect.Text = " "
        '
        'txtSlope
        '
        Me.txtSlope.Location = New System.Drawing.Point(66, 4)
        Me.txtSlope.Name = "txtSlope"
        Me.txtSlope.Size = New System.Drawing.Size(50, 20)
        Me.txtSlope.TabIndex = 10
        Me.txtSlope.Text = " "
        '
        'txtElevation
        '
        Me.txtElevation.Location = New System.Drawing.Point(170, 31)
        Me.txtElevation.Name = "txtElevation"
        Me.txtElevation.Size = New System.Drawing.Size(54, 20)
        Me.txtElevation.TabIndex = 12
        Me.txtElevation.Text = " "
        '
        'lblLongitude
        '
        Me.lblLongitude.Location = New System.Drawing.Point(7, 114)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(40, 20)
        Me.lblLongitude.TabIndex = 19
        Me.lblLongitude.Tag = "4"
        Me.lblLongitude.Text = "X/Lon"
        '
        'txtLongitude
        '
        Me.txtLongitude.Location = New System.Drawing.Point(49, 113)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.Size = New System.Drawing.Size(63, 20)
        Me.txtLongitude.TabIndex = 15
        '
        'txtLatitude
        '
        Me.txtLatitude.Location = New System.Drawing.Point(161, 113)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.Size = New System.Drawing.Size(63, 20)
        Me.txtLatitude.TabIndex = 16
        Me.txtLatitude.Text = " "
        '
        'lblLatitude
        '
        Me.lblLatitude.Location = New System.Drawing.Point(118, 113)
        Me.lblLatitude.Name = "lblLatitude"
        Me.lblLatitude.Size = New System.Drawing.Size(40, 20)
        Me.lblLatitude.TabIndex = 20
        Me.lblLatitude.Tag = "4"
        Me.lblLatitude.Text = "Y/Lat"
        '
        'tabUser
        '
        Me.tabUser.Controls.Add(Me.tclSiteChar)
        Me.tabUser.Location = New System.Drawing.Point(4, 22)
        Me.tabUser.Name = "tabUser"
        Me.tabUser.Size = New System.Drawing.Size(267, 213)
        Me.tabUser.TabIndex = 3
        Me.tabUser.Text = "User"
        '
        'tclSiteChar
        '
        Me.tclSiteChar.Controls.Add(Me.TabUser1)
        Me.tclSiteChar.Controls.Add(Me.TabUser2)
        Me.tclSiteChar.Location = New System.Drawing.Point(0, 0)
        Me.tclSiteChar.Name = "tclSiteChar"
        Me.tclSiteChar.SelectedIndex = 0
        Me.tclSiteChar.Size = New System.Drawing.Size(275, 213)
        Me.tclSiteChar.TabIndex = 36
        '
        'TabUser1
        '
        Me.TabUser1.Controls.Add(Me.lblUser1Title)
        Me.TabUser1.Controls.Add(Me.lblField12)
        Me.TabUser1.Controls.Add(Me.lblField14)
        Me.TabUser1.Controls.Add(Me.lblField13)
        Me.TabUser1.Controls.Add(Me.lblField11)
        Me.TabUser1.Controls.Add(Me.cboField14)
        Me.TabUser1.Controls.Add(Me.cboField11)
        Me.TabUser1.Controls.Add(Me.cboField12)
        Me.TabUser1.Controls.Add(Me.cboField13)
        Me.TabUser1.Location = New System.Drawing.Point(4, 22)
        Me.TabUser1.Name = "TabUser1"
        Me.TabUser1.Size = New System.Drawing.Size(267, 187)
        Me.TabUser1.TabIndex = 0
        Me.TabUser1.Text = "User1"
        '
        'lblUser1Title
        '
        Me.lblUser1Title.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblUser1Title.Location = New System.Drawing.Point(6, 3)
        Me.lblUser1Title.Name = "lblUser1Title"
        Me.lblUser1Title.Size = New System.Drawing.Size(220, 17)
        Me.lblUser1Title.TabIndex = 0
        Me.lblUser1Title.Tag = "25"
        Me.lblUser1Title.Text = "User-Defined 1"
        '
        'lblField12
        '
        Me.lblField12.Location = New System.Drawing.Point(9, 47)
        Me.lblField12.Name = "lblField12"
        Me.lblField12.Size = New System.Drawing.Size(65, 18)
        Me.lblField12.TabIndex = 1
        Me.lblField12.Tag = "10"
        Me.lblField12.Text = "Field 12"
        '
        'lblField14
        '
        Me.lblField14.Location = New System.Drawing.Point(9, 95)
        Me.lblField14.Name = "lblField14"
        Me.lblField14.Size = New System.Drawing.Size(65, 20)
        Me.lblField14.TabIndex = 2
        Me.lblField14.Tag = "10"
        Me.lblField14.Text = "Field 14"
        '
        'lblField13
        '
        Me.lblField13.Location = New System.Drawing.Point(9, 72)
        Me.lblField13.Name = "lblField13"
        Me.lblField13.Size = New System.Drawing.Size(65, 19)
        Me.lblField13.TabIndex = 3
        Me.lblField13.Tag = "10"
        Me.lblField13.Text = "Field 13"
        '
        'lblField11
        '
        Me.lblField11.Location = New System.Drawing.Point(9, 24)
        Me.lblField11.Name = "lblField11"
        Me.lblField11.Size = New System.Drawing.Size(65, 18)
        Me.lblField11.TabIndex = 4
        Me.lblField11.Tag = "10"
        Me.lblField11.Text = "Field 11"
        '
        'cboField14
        '
        Me.cboField14.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboField14.Items.AddRange(New Object() {"Sedimentary", "Metamorphic", "Ultramaphic", "Fluvial Deposits"})
        Me.cboField14.Location = New System.Drawing.Point(80, 95)
        Me.cboField14.Name = "cboField14"
        Me.cboField14.Size = New System.Drawing.Size(180, 21)
        Me.cboField14.TabIndex = 20
        '
        'cboField11
        '
        Me.cboField11.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboField11.Items.AddRange(New Object() {"Black", "Brown"})
        Me.cboField11.Location = New System.Drawing.Point(80, 20)
        Me.cboField11.Name = "cboField11"
        Me.cboField11.Size = New System.Drawing.Size(180, 21)
        Me.cboField11.TabIndex = 17
        '
        'cboField12
        '
        Me.cboField12.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboField12.Items.AddRange(New Object() {"Convex", "Concave", "Flat", "Linear", "Undulating"})
        Me.cboField12.Location = New System.Drawing.Point(80, 45)
        Me.cboField12.Name = "cboField12"
        Me.cboField12.Size = New System.Drawing.Size(180, 21)
        Me.cboField12.TabIndex = 18
        '
        'cboField13
        '
        Me.cboField13.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboField13.Items.AddRange(New Object() {"<35%", ">=35%"})
        Me.cboField13.Location = New System.Drawing.Point(80, 70)
        Me.cboField13.Name = "cboField13"
        Me.cboField13.Size = New System.Drawing.Size(180, 21)
        Me.cboField13.TabIndex = 19
        '
        'TabUser2
        '
        Me.TabUser2.Controls.Add(Me.cboField21)
        Me.TabUser2.Controls.Add(Me.lblField21)
        Me.TabUser2.Controls.Add(Me.lblUser2Title)
        Me.TabUser2.Controls.Add(Me.cboField24)
        Me.TabUser2.Controls.Add(Me.cboField23)
        Me.TabUser2.Controls.Add(Me.cboField22)
        Me.TabUser2.Controls.Add(Me.lblField23)
        Me.TabUser2.Controls.Add(Me.lblField24)
        Me.TabUser2.Controls.Add(Me.lblField22)
        Me.TabUser2.Location = New System.Drawing.Point(4, 22)
        Me.TabUser2.Name = "TabUser2"
        Me.TabUser2.Size = New System.Drawing.Size(267, 187)
        Me.TabUser2.TabIndex = 1
        Me.TabUser2.Text = "User2"
        '
        'cboField21
        '
        Me.cboField21.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboField21.Items.AddRange(New Object() {"0", "1", "F", "M"})
        Me.cboField21.Location = New System.Drawing.Point(80, 20)
        Me.cboField21.Name = "cboField21"
        Me.cboField21.Size = New System.Drawing.Size(180, 21)
        Me.cboField21.TabIndex = 21
        '
        'lblField21
        '
        Me.lblField21.Location = New System.Drawing.Point(9, 24)
        Me.lblField21.Name = "lblField21"
        Me.lblField21.Size = New System.Drawing.Size(65, 16)
        Me.lblField21.TabIndex = 22
        Me.lblField21.Tag = "10"
        Me.lblField21.Text = "Field 21"
        '
        'lblUser2Title
        '
        Me.lblUser2Title.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblUser2Title.Location = New System.Drawing.Point(7, 3)
        Me.lblUser2Title.Name = "lblUser2Title"
        Me.lblUser2Title.Size = New System.Drawing.Size(219, 18)
        Me.lblUser2Title.TabIndex = 23
        Me.lblUser2Title.Tag = "25"
        Me.lblUser2Title.Text = "User-Defined 2"
        '
        'cboField24
        '
        Me.cboField24.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboField24.Items.AddRange(New Object() {"0", "1", "F", "M"})
        Me.cboField24.Location = New System.Drawing.Point(80, 95)
        Me.cboField24.Name = "cboField24"
        Me.cboField24.Size = New System.Drawing.Size(180, 21)
        Me.cboField24.TabIndex = 24
        '
        'cboField23
        '
        Me.cboField23.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboField23.Items.AddRange(New Object() {"0", "1", "F", "M"})
        Me.cboField23.Location = New System.Drawing.Point(80, 70)
        Me.cboField23.Name = "cboField23"
        Me.cboField23.Size = New System.Drawing.Size(180, 21)
        Me.cboField23.TabIndex = 23
        '
        'cboField22
        '
        Me.cboField22.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboField22.Items.AddRange(New Object() {"0", "1", "F", "M"})
        Me.cboField22.Location = New System.Drawing.Point(80, 45)
        Me.cboField22.Name = "cboField22"
        Me.cboField22.Size = New System.Drawing.Size(180, 21)
        Me.cboField22.TabIndex = 22
        '
        'lblField23
        '
        Me.lblField23.Location = New System.Drawing.Point(9, 71)
        Me.lblField23.Name = "lblField23"
        Me.lblField23.Size = New System.Drawing.Size(65, 19)
        Me.lblField23.TabIndex = 25
        Me.lblField23.Tag = "10"
        Me.lblField23.Text = "Field 23"
        '
        'lblField24
        '
        Me.lblField24.Location = New System.Drawing.Point(9, 95)
        Me.lblField24.Name = "lblField24"
        Me.lblField24.Size = New System.Drawing.Size(65, 20)
        Me.lblField24.TabIndex = 26
        Me.lblField24.Tag = "10"
        Me.lblField24.Text = "Field 24"
        '
        'lblField22
        '
        Me.lblField22.Location = New System.Drawing.Point(9, 47)
        Me.lblField22.Name = "lblField22"
        Me.lblField22.Size = New System.Drawing.Size(65, 18)
        Me.lblField22.TabIndex = 27
        Me.lblField22.Tag = "10"
        Me.lblField22.Text = "Field 22"
        '
        'tabTransect
        '
        Me.tabTransect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tabTransect.Controls.Add(Me.txtEntryHght)
        Me.tabTransect.Controls.Add(Me.cmdClearRow)
        Me.tabTransect.Controls.Add(Me.txtEntrySP)
        Me.tabTransect.Controls.Add(Me.cboCanopyPos)
        Me.tabTransect.Controls.Add(Me.cmdRowEnter)
        Me.tabTransect.Controls.Add(Me.txtEntryCD)
        Me.tabTransect.Controls.Add(Me.txtEntryCP)
        Me.tabTransect.Controls.Add(Me.txtEntryDBH)
        Me.tabTransect.Controls.Add(Me.txtEntryPNT)
        Me.tabTransect.Controls.Add(Me.grdTransect)
        Me.tabTransect.Location = New System.Drawing.Point(4, 22)
        Me.tabTransect.Name = "tabTransect"
        Me.tabTransect.Size = New System.Drawing.Size(267, 213)
        Me.tabTransect.TabIndex = 4
        Me.tabTransect.Text = "Trnsct"
        '
        'txtEntryHght
        '
        Me.txtEntryHght.Location = New System.Drawing.Point(190, 0)
        Me.txtEntryHght.Name = "txtEntryHght"
        Me.txtEntryHght.Size = New System.Drawing.Size(30, 20)
        Me.txtEntryHght.TabIndex = 6
        '
        'cmdClearRow
        '
        Me.cmdClearRow.BackColor = System.Drawing.Color.Red
        Me.cmdClearRow.Location = New System.Drawing.Point(239, 22)
        Me.cmdClearRow.Name = "cmdClearRow"
        Me.cmdClearRow.Size = New System.Drawing.Size(25, 18)
        Me.cmdClearRow.TabIndex = 10
        Me.cmdClearRow.Text = "clr"
        Me.cmdClearRow.UseVisualStyleBackColor = False
        '
        'txtEntrySP
        '
        Me.txtEntrySP.Location = New System.Drawing.Point(34, 0)
        Me.txtEntrySP.Name = "txtEntrySP"
        Me.txtEntrySP.Size = New System.Drawing.Size(55, 20)
        Me.txtEntrySP.TabIndex = 2
        '
        'cboCanopyPos
        '
        Me.cboCanopyPos.Location = New System.Drawing.Point(49, 45)
        Me.cboCanopyPos.Name = "cboCanopyPos"
        Me.cboCanopyPos.Size = New System.Drawing.Size(130, 21)
        Me.cboCanopyPos.TabIndex = 8
        Me.cboCanopyPos.TabStop = False
        '
        'cmdRowEnter
        '
        Me.cmdRowEnter.Location = New System.Drawing.Point(217, 0)
        Me.cmdRowEnter.Name = "cmdRowEnter"
        Me.cmdRowEnter.Size = New System.Drawing.Size(47, 20)
        Me.cmdRowEnter.TabIndex = 7
        Me.cmdRowEnter.Text = "+"
        '
        'txtEntryCD
        '
        Me.txtEntryCD.Location = New System.Drawing.Point(131, 0)
        Me.txtEntryCD.Name = "txtEntryCD"
        Me.txtEntryCD.Size = New System.Drawing.Size(30, 20)
        Me.txtEntryCD.TabIndex = 4
        '
        'txtEntryCP
        '
        Me.txtEntryCP.Location = New System.Drawing.Point(161, 0)
        Me.txtEntryCP.Name = "txtEntryCP"
        Me.txtEntryCP.Size = New System.Drawing.Size(30, 20)
        Me.txtEntryCP.TabIndex = 5
        '
        'txtEntryDBH
        '
        Me.txtEntryDBH.Location = New System.Drawing.Point(89, 0)
        Me.txtEntryDBH.Name = "txtEntryDBH"
        Me.txtEntryDBH.Size = New System.Drawing.Size(42, 20)
        Me.txtEntryDBH.TabIndex = 3
        '
        'txtEntryPNT
        '
        Me.txtEntryPNT.Location = New System.Drawing.Point(4, 0)
        Me.txtEntryPNT.Name = "txtEntryPNT"
        Me.txtEntryPNT.Size = New System.Drawing.Size(30, 20)
        Me.txtEntryPNT.TabIndex = 1
        '
        'grdTransect
        '
        Me.grdTransect.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.grdTransect.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PNT, Me.SP, Me.DBH, Me.CD, Me.CP, Me.HT})
        Me.grdTransect.ContextMenu = Me.ContextMenu1
        Me.grdTransect.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.grdTransect.FullRowSelect = True
        Me.grdTransect.Location = New System.Drawing.Point(3, 22)
        Me.grdTransect.MultiSelect = False
        Me.grdTransect.Name = "grdTransect"
        Me.grdTransect.Size = New System.Drawing.Size(261, 191)
        Me.grdTransect.TabIndex = 6
        Me.grdTransect.TabStop = False
        Me.grdTransect.UseCompatibleStateImageBehavior = False
        Me.grdTransect.View = System.Windows.Forms.View.Details
        '
        'PNT
        '
        Me.PNT.Text = "Pnt"
        Me.PNT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PNT.Width = 30
        '
        'SP
        '
        Me.SP.Text = "Species"
        Me.SP.Width = 55
        '
        'DBH
        '
        Me.DBH.Text = "DBH"
        Me.DBH.Width = 42
        '
        'CD
        '
        Me.CD.Text = "CD"
        Me.CD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CD.Width = 30
        '
        'CP
        '
        Me.CP.Text = "CP"
        Me.CP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CP.Width = 30
        '
        'HT
        '
        Me.HT.Text = "HT"
        Me.HT.Width = 30
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmEdit, Me.cmDelete, Me.cmInsertHere})
        '
        'cmEdit
        '
        Me.cmEdit.Index = 0
        Me.cmEdit.Text = "Edit Row"
        '
        'cmDelete
        '
        Me.cmDelete.Index = 1
        Me.cmDelete.Text = "Delete Row"
        '
        'cmInsertHere
        '
        Me.cmInsertHere.Index = 2
        Me.cmInsertHere.Text = "Insert Blank Row"
        '
        'tabComment
        '
        Me.tabComment.Controls.Add(Me.txtComment)
        Me.tabComment.Location = New System.Drawing.Point(4, 22)
        Me.tabComment.Name = "tabComment"
        Me.tabComment.Size = New System.Drawing.Size(267, 213)
        Me.tabComment.TabIndex = 5
        Me.tabComment.Text = "Comm"
        '
        'txtComment
        '
        Me.txtComment.AcceptsTab = True
        Me.txtComment.Location = New System.Drawing.Point(7, 7)
        Me.txtComment.MaxLength = 256
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(257, 129)
        Me.txtComment.TabIndex = 1
        Me.txtComment.Text = "Comments"
        '
        'txtPlotID
        '
        Me.txtPlotID.Location = New System.Drawing.Point(5, 1)
        Me.txtPlotID.Name = "txtPlotID"
        Me.txtPlotID.Size = New System.Drawing.Size(114, 20)
        Me.txtPlotID.TabIndex = 1
        Me.txtPlotID.TabStop = False
        Me.txtPlotID.Text = "Plot ID"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(207, -1)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(68, 21)
        Me.cmdSave.TabIndex = 32
        Me.cmdSave.TabStop = False
        Me.cmdSave.Text = "Save All"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(93, 144)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(72, 16)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Rck Lith"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(95, 128)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(72, 16)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Rck Frg"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(17, 168)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(72, 16)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Rck Frg"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(15, 137)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 16)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "SubSrf Clr"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(17, 106)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(72, 16)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Surf Clr"
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(153, 41)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox7.TabIndex = 5
        '
        'ComboBox8
        '
        Me.ComboBox8.Location = New System.Drawing.Point(153, 13)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox8.TabIndex = 4
        '
        'ComboBox9
        '
        Me.ComboBox9.Location = New System.Drawing.Point(153, 69)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox9.TabIndex = 3
        '
        'ComboBox10
        '
        Me.ComboBox10.Location = New System.Drawing.Point(49, 69)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox10.TabIndex = 2
        '
        'ComboBox11
        '
        Me.ComboBox11.Location = New System.Drawing.Point(49, 41)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox11.TabIndex = 1
        '
        'ComboBox12
        '
        Me.ComboBox12.Location = New System.Drawing.Point(49, 13)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox12.TabIndex = 0
        '
        'frmTransIn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(283, 292)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtPlotID)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmTransIn"
        Me.Text = "IXVARO TransIn PC"
        Me.TabControl.ResumeLayout(False)
        Me.tabSetup.ResumeLayout(False)
        Me.tabSetup.PerformLayout()
        Me.tabHeader.ResumeLayout(False)
        Me.tabHeader.PerformLayout()
        Me.tabSite.ResumeLayout(False)
        Me.tabSite.PerformLayout()
        Me.tabUser.ResumeLayout(False)
        Me.tclSiteChar.ResumeLayout(False)
        Me.TabUser1.ResumeLayout(False)
        Me.TabUser2.ResumeLayout(False)
        Me.tabTransect.ResumeLayout(False)
        Me.tabTransect.PerformLayout()
        Me.tabComment.ResumeLayout(False)
        Me.tabComment.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabSetup As System.Windows.Forms.TabPage
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents tabTransect As System.Windows.Forms.TabPage
    Friend WithEvents tabComment As System.Windows.Forms.TabPage
    Friend WithEvents txtParamFile As System.Windows.Forms.TextBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblParamFile As System.Windows.Forms.Label
    Friend WithEvents lblDataPath As System.Windows.Forms.Label
    Friend WithEvents cmdSetDataPath As System.Windows.Forms.Button
    Friend WithEvents cmdParamFile As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grdTransect As System.Windows.Forms.ListView
    Friend WithEvents PNT As System.Windows.Forms.ColumnHeader
    Friend WithEvents SP As System.Windows.Forms.ColumnHeader
    Friend WithEvents DBH As System.Windows.Forms.ColumnHeader
    Friend WithEvents CD As System.Windows.Forms.ColumnHeader
    Friend WithEvents CP As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtDataPath As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents txtAzimuth As System.Windows.Forms.TextBox
    Friend WithEvents txtCrew As System.Windows.Forms.TextBox
    Friend WithEvents lblAzimuth As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents lblCrew As System.Windows.Forms.Label
    Friend WithEvents txtPlotID As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtEntrySP As System.Windows.Forms.TextBox
    Friend WithEvents txtEntryPNT As System.Windows.Forms.TextBox
    Friend WithEvents txtEntryCD As System.Windows.Forms.TextBox
    Friend WithEvents txtEntryCP As System.Windows.Forms.TextBox
    Friend WithEvents txtEntryDBH As System.Windows.Forms.TextBox
    Friend WithEvents cmdRowEnter As System.Windows.Forms.Button
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents cmDelete As System.Windows.Forms.MenuItem
    Friend WithEvents cboCanopyPos As System.Windows.Forms.ComboBox
    Friend WithEvents lblStartDirection As System.Windows.Forms.Label
    Friend WithEvents cboStartDirection As System.Windows.Forms.ComboBox
    Friend WithEvents cboInterval As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewPlot As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp_FieldProc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp_TransInHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp_About As System.Windows.Forms.MenuItem
    Friend WithEvents chkValidation As System.Windows.Forms.CheckBox
    Friend WithEvents tabSite As System.Windows.Forms.TabPage
    Friend WithEvents mnuOpenParamFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetDataPath As System.Windows.Forms.MenuItem
    Friend WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents txtLongitude As System.Windows.Forms.TextBox
    Friend WithEvents txtLatitude As System.Windows.Forms.TextBox
    Friend WithEvents lblLatitude As System.Windows.Forms.Label
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents txtEditFile As System.Windows.Forms.TextBox
    Friend WithEvents lblEditFile As System.Windows.Forms.Label
    Friend WithEvents cmEdit As System.Windows.Forms.MenuItem
    Friend WithEvents lblAspect As System.Windows.Forms.Label
    Friend WithEvents lblSlope As System.Windows.Forms.Label
    Friend WithEvents lblElevation As System.Windows.Forms.Label
    Friend WithEvents txtAspect As System.Windows.Forms.TextBox
    Friend WithEvents txtSlope As System.Windows.Forms.TextBox
    Friend WithEvents txtElevation As System.Windows.Forms.TextBox
    Friend WithEvents cboTransectPoints As System.Windows.Forms.ComboBox
    Friend WithEvents lblTransectPoints As System.Windows.Forms.Label
    Friend WithEvents lblIXVAROCopyright As System.Windows.Forms.Label
    Friend WithEvents MenuUtilities As System.Windows.Forms.MenuItem
    Friend WithEvents menuUtil_PlotSpecies As System.Windows.Forms.MenuItem
    Friend WithEvents menuUtil_FuelProfiles As System.Windows.Forms.MenuItem
    Friend WithEvents cmInsertHere As System.Windows.Forms.MenuItem
    Friend WithEvents cmdEditPlot As System.Windows.Forms.Button
    Friend WithEvents cmdClearRow As System.Windows.Forms.Button
    Friend WithEvents tabUser As System.Windows.Forms.TabPage
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents tclSiteChar As System.Windows.Forms.TabControl
    Friend WithEvents TabUser1 As System.Windows.Forms.TabPage
    Friend WithEvents lblField12 As System.Windows.Forms.Label
    Friend WithEvents lblField14 As System.Windows.Forms.Label
    Friend WithEvents lblField13 As System.Windows.Forms.Label
    Friend WithEvents lblField11 As System.Windows.Forms.Label
    Friend WithEvents cboField14 As System.Windows.Forms.ComboBox
    Friend WithEvents cboField11 As System.Windows.Forms.ComboBox
    Friend WithEvents cboField12 As System.Windows.Forms.ComboBox
    Friend WithEvents cboField13 As System.Windows.Forms.ComboBox
    Friend WithEvents TabUser2 As System.Windows.Forms.TabPage
    Friend WithEvents cboField24 As System.Windows.Forms.ComboBox
    Friend WithEvents cboField23 As System.Windows.Forms.ComboBox
    Friend WithEvents cboField22 As System.Windows.Forms.ComboBox
    Friend WithEvents lblField23 As System.Windows.Forms.Label
    Friend WithEvents lblField24 As System.Windows.Forms.Label
    Friend WithEvents lblField22 As System.Windows.Forms.Label
    Friend WithEvents lblUser1Title As System.Windows.Forms.Label
    Friend WithEvents lblUser2Title As System.Windows.Forms.Label
    Friend WithEvents txtGPSWaypoint As System.Windows.Forms.TextBox
    Friend WithEvents lblGPSWaypoint As System.Windows.Forms.Label
    Friend WithEvents txtPhoto As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoto As System.Windows.Forms.Label
    Friend WithEvents txtGPSTarget As System.Windows.Forms.TextBox
    Friend WithEvents lblGPSTarget As System.Windows.Forms.Label
    Friend WithEvents txtPolygon As System.Windows.Forms.TextBox
    Friend WithEvents lblPolygon As System.Windows.Forms.Label
    Friend WithEvents cboField21 As System.Windows.Forms.ComboBox
    Friend WithEvents lblField21 As System.Windows.Forms.Label
    Friend WithEvents lblSettingsFile As System.Windows.Forms.Label
    Friend WithEvents txtSettingsFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdSettingsFile As System.Windows.Forms.Button
    Friend WithEvents chkReminders As System.Windows.Forms.CheckBox
    Friend WithEvents mnuOpenSettingsFile As System.Windows.Forms.MenuItem
    Friend WithEvents txtEntryHght As System.Windows.Forms.TextBox
    Friend WithEvents HT As System.Windows.Forms.ColumnHeader

End Class
