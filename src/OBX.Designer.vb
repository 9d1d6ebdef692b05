Partial Class OBX
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tBackup As System.Windows.Forms.TabPage
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents tRestore As System.Windows.Forms.TabPage
    Friend WithEvents tPreferences As System.Windows.Forms.TabPage
    Friend WithEvents tAbout As System.Windows.Forms.TabPage
    Friend WithEvents bBackup As System.Windows.Forms.Button
    Friend WithEvents pBFlag As System.Windows.Forms.PictureBox
    Friend WithEvents pRFlag As System.Windows.Forms.PictureBox
    Friend WithEvents TC As System.Windows.Forms.TabControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(OBX))
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog
        Me.TC = New System.Windows.Forms.TabControl
        Me.tAbout = New System.Windows.Forms.TabPage
        Me.tRestore = New System.Windows.Forms.TabPage
        Me.bRAll = New System.Windows.Forms.Button
        Me.gRSB = New System.Windows.Forms.GroupBox
        Me.lRSB = New System.Windows.Forms.Label
        Me.bRestore = New System.Windows.Forms.Button
        Me.gROptions = New System.Windows.Forms.GroupBox
        Me.cRToolbar = New System.Windows.Forms.CheckBox
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.cRWand = New System.Windows.Forms.CheckBox
        Me.cRDownloads = New System.Windows.Forms.CheckBox
        Me.cRCookies = New System.Windows.Forms.CheckBox
        Me.cRSearch = New System.Windows.Forms.CheckBox
        Me.cRPreferences = New System.Windows.Forms.CheckBox
        Me.cRBookmarks = New System.Windows.Forms.CheckBox
        Me.cRNotes = New System.Windows.Forms.CheckBox
        Me.cRContacts = New System.Windows.Forms.CheckBox
        Me.cRSessions = New System.Windows.Forms.CheckBox
        Me.gRSource = New System.Windows.Forms.GroupBox
        Me.bRBrowse = New System.Windows.Forms.Button
        Me.tRSource = New System.Windows.Forms.TextBox
        Me.pRFlag = New System.Windows.Forms.PictureBox
        Me.tBackup = New System.Windows.Forms.TabPage
        Me.bBAll = New System.Windows.Forms.Button
        Me.gBSB = New System.Windows.Forms.GroupBox
        Me.lBSB = New System.Windows.Forms.Label
        Me.pBFlag = New System.Windows.Forms.PictureBox
        Me.bBackup = New System.Windows.Forms.Button
        Me.gBOptions = New System.Windows.Forms.GroupBox
        Me.cBToolbar = New System.Windows.Forms.CheckBox
        Me.cBWand = New System.Windows.Forms.CheckBox
        Me.cBDownloads = New System.Windows.Forms.CheckBox
        Me.cBCookies = New System.Windows.Forms.CheckBox
        Me.cBSearch = New System.Windows.Forms.CheckBox
        Me.cBPreferences = New System.Windows.Forms.CheckBox
        Me.cBBookmarks = New System.Windows.Forms.CheckBox
        Me.cBNotes = New System.Windows.Forms.CheckBox
        Me.cBContacts = New System.Windows.Forms.CheckBox
        Me.cBSessions = New System.Windows.Forms.CheckBox
        Me.gBDestination = New System.Windows.Forms.GroupBox
        Me.bBBrowse = New System.Windows.Forms.Button
        Me.tBDest = New System.Windows.Forms.TextBox
        Me.tPreferences = New System.Windows.Forms.TabPage
        Me.gProfile = New System.Windows.Forms.GroupBox
        Me.rCurUsr = New System.Windows.Forms.RadioButton
        Me.rAllUsr = New System.Windows.Forms.RadioButton
        Me.bOBrowse = New System.Windows.Forms.Button
        Me.tODir = New System.Windows.Forms.TextBox
        Me.gTask = New System.Windows.Forms.GroupBox
        Me.cSystemTray = New System.Windows.Forms.CheckBox
        Me.cShowInTaskbar = New System.Windows.Forms.CheckBox
        Me.gBackground = New System.Windows.Forms.GroupBox
        Me.bPBrowse = New System.Windows.Forms.Button
        Me.tPDir = New System.Windows.Forms.TextBox
        Me.gT = New System.Windows.Forms.GroupBox
        Me.cTopMost = New System.Windows.Forms.CheckBox
        Me.cBackground = New System.Windows.Forms.CheckBox
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.NI = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CM = New System.Windows.Forms.ContextMenu
        Me.mExit = New System.Windows.Forms.MenuItem
        Me.TC.SuspendLayout()
        Me.tRestore.SuspendLayout()
        Me.gRSB.SuspendLayout()
        Me.gROptions.SuspendLayout()
        Me.gRSource.SuspendLayout()
        Me.tBackup.SuspendLayout()
        Me.gBSB.SuspendLayout()
        Me.gBOptions.SuspendLayout()
        Me.gBDestination.SuspendLayout()
        Me.tPreferences.SuspendLayout()
        Me.gProfile.SuspendLayout()
        Me.gTask.SuspendLayout()
        Me.gBackground.SuspendLayout()
        Me.gT.SuspendLayout()
        Me.SuspendLayout()
        '
        'TC
        '
        Me.TC.Controls.Add(Me.tAbout)
        Me.TC.Controls.Add(Me.tRestore)
        Me.TC.Controls.Add(Me.tBackup)
        Me.TC.Controls.Add(Me.tPreferences)
        Me.TC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TC.Location = New System.Drawing.Point(4, 4)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.TC.Size = New System.Drawing.Size(264, 288)
        Me.TC.TabIndex = 19
        '
        'tAbout
        '
        Me.tAbout.BackColor = System.Drawing.SystemColors.Control
        Me.tAbout.BackgroundImage = CType(resources.GetObject("tAbout.BackgroundImage"), System.Drawing.Image)
        Me.tAbout.Location = New System.Drawing.Point(4, 22)
        Me.tAbout.Name = "tAbout"
        Me.tAbout.Size = New System.Drawing.Size(256, 262)
        Me.tAbout.TabIndex = 3
        Me.tAbout.Text = "About"
        '
        'tRestore
        '
        Me.tRestore.BackgroundImage = CType(resources.GetObject("tRestore.BackgroundImage"), System.Drawing.Image)
        Me.tRestore.Controls.Add(Me.bRAll)
        Me.tRestore.Controls.Add(Me.gRSB)
        Me.tRestore.Controls.Add(Me.bRestore)
        Me.tRestore.Controls.Add(Me.gROptions)
        Me.tRestore.Controls.Add(Me.gRSource)
        Me.tRestore.Controls.Add(Me.pRFlag)
        Me.tRestore.Location = New System.Drawing.Point(4, 22)
        Me.tRestore.Name = "tRestore"
        Me.tRestore.Size = New System.Drawing.Size(256, 262)
        Me.tRestore.TabIndex = 1
        Me.tRestore.Text = "Restore"
        '
        'bRAll
        '
        Me.bRAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bRAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bRAll.Location = New System.Drawing.Point(160, 232)
        Me.bRAll.Name = "bRAll"
        Me.bRAll.Size = New System.Drawing.Size(80, 23)
        Me.bRAll.TabIndex = 24
        Me.bRAll.Text = "Un/Check All"
        '
        'gRSB
        '
        Me.gRSB.BackColor = System.Drawing.Color.Transparent
        Me.gRSB.Controls.Add(Me.lRSB)
        Me.gRSB.Location = New System.Drawing.Point(64, 200)
        Me.gRSB.Name = "gRSB"
        Me.gRSB.Size = New System.Drawing.Size(184, 24)
        Me.gRSB.TabIndex = 23
        Me.gRSB.TabStop = False
        '
        'lRSB
        '
        Me.lRSB.BackColor = System.Drawing.Color.Transparent
        Me.lRSB.Location = New System.Drawing.Point(2, 3)
        Me.lRSB.Name = "lRSB"
        Me.lRSB.Size = New System.Drawing.Size(184, 23)
        Me.lRSB.TabIndex = 18
        Me.lRSB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bRestore
        '
        Me.bRestore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bRestore.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bRestore.Location = New System.Drawing.Point(72, 232)
        Me.bRestore.Name = "bRestore"
        Me.bRestore.Size = New System.Drawing.Size(80, 23)
        Me.bRestore.TabIndex = 22
        Me.bRestore.Text = "Restore"
        '
        'gROptions
        '
        Me.gROptions.BackColor = System.Drawing.Color.Transparent
        Me.gROptions.Controls.Add(Me.cRToolbar)
        Me.gROptions.Controls.Add(Me.cRWand)
        Me.gROptions.Controls.Add(Me.cRDownloads)
        Me.gROptions.Controls.Add(Me.cRCookies)
        Me.gROptions.Controls.Add(Me.cRSearch)
        Me.gROptions.Controls.Add(Me.cRPreferences)
        Me.gROptions.Controls.Add(Me.cRBookmarks)
        Me.gROptions.Controls.Add(Me.cRNotes)
        Me.gROptions.Controls.Add(Me.cRContacts)
        Me.gROptions.Controls.Add(Me.cRSessions)
        Me.gROptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gROptions.Location = New System.Drawing.Point(8, 54)
        Me.gROptions.Name = "gROptions"
        Me.gROptions.Size = New System.Drawing.Size(240, 144)
        Me.gROptions.TabIndex = 21
        Me.gROptions.TabStop = False
        Me.gROptions.Text = "Options:"
        '
        'cRToolbar
        '
        Me.cRToolbar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRToolbar.ImageIndex = 0
        Me.cRToolbar.ImageList = Me.IL
        Me.cRToolbar.Location = New System.Drawing.Point(128, 112)
        Me.cRToolbar.Name = "cRToolbar"
        Me.cRToolbar.TabIndex = 14
        Me.cRToolbar.Text = "Toolbar"
        '
        'IL
        '
        Me.IL.ImageSize = New System.Drawing.Size(16, 16)
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        '
        'cRWand
        '
        Me.cRWand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRWand.ImageIndex = 0
        Me.cRWand.ImageList = Me.IL
        Me.cRWand.Location = New System.Drawing.Point(8, 88)
        Me.cRWand.Name = "cRWand"
        Me.cRWand.TabIndex = 13
        Me.cRWand.Text = "Wand"
        '
        'cRDownloads
        '
        Me.cRDownloads.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRDownloads.ImageIndex = 0
        Me.cRDownloads.ImageList = Me.IL
        Me.cRDownloads.Location = New System.Drawing.Point(128, 88)
        Me.cRDownloads.Name = "cRDownloads"
        Me.cRDownloads.TabIndex = 12
        Me.cRDownloads.Text = "Downloads"
        '
        'cRCookies
        '
        Me.cRCookies.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRCookies.ImageIndex = 0
        Me.cRCookies.ImageList = Me.IL
        Me.cRCookies.Location = New System.Drawing.Point(128, 64)
        Me.cRCookies.Name = "cRCookies"
        Me.cRCookies.TabIndex = 11
        Me.cRCookies.Text = "Cookies"
        '
        'cRSearch
        '
        Me.cRSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRSearch.ImageIndex = 0
        Me.cRSearch.ImageList = Me.IL
        Me.cRSearch.Location = New System.Drawing.Point(128, 40)
        Me.cRSearch.Name = "cRSearch"
        Me.cRSearch.TabIndex = 10
        Me.cRSearch.Text = "Search"
        '
        'cRPreferences
        '
        Me.cRPreferences.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRPreferences.ImageIndex = 0
        Me.cRPreferences.ImageList = Me.IL
        Me.cRPreferences.Location = New System.Drawing.Point(128, 16)
        Me.cRPreferences.Name = "cRPreferences"
        Me.cRPreferences.TabIndex = 9
        Me.cRPreferences.Text = "Preferences"
        '
        'cRBookmarks
        '
        Me.cRBookmarks.Checked = True
        Me.cRBookmarks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cRBookmarks.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRBookmarks.ImageIndex = 2
        Me.cRBookmarks.ImageList = Me.IL
        Me.cRBookmarks.Location = New System.Drawing.Point(8, 16)
        Me.cRBookmarks.Name = "cRBookmarks"
        Me.cRBookmarks.TabIndex = 8
        Me.cRBookmarks.Text = "Bookmarks"
        '
        'cRNotes
        '
        Me.cRNotes.Checked = True
        Me.cRNotes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cRNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRNotes.ImageIndex = 2
        Me.cRNotes.ImageList = Me.IL
        Me.cRNotes.Location = New System.Drawing.Point(8, 40)
        Me.cRNotes.Name = "cRNotes"
        Me.cRNotes.TabIndex = 7
        Me.cRNotes.Text = "Notes"
        '
        'cRContacts
        '
        Me.cRContacts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRContacts.ImageIndex = 0
        Me.cRContacts.ImageList = Me.IL
        Me.cRContacts.Location = New System.Drawing.Point(8, 64)
        Me.cRContacts.Name = "cRContacts"
        Me.cRContacts.TabIndex = 6
        Me.cRContacts.Text = "Contacts"
        '
        'cRSessions
        '
        Me.cRSessions.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cRSessions.ImageIndex = 0
        Me.cRSessions.ImageList = Me.IL
        Me.cRSessions.Location = New System.Drawing.Point(8, 112)
        Me.cRSessions.Name = "cRSessions"
        Me.cRSessions.TabIndex = 5
        Me.cRSessions.Text = "Sessions"
        '
        'gRSource
        '
        Me.gRSource.BackColor = System.Drawing.Color.Transparent
        Me.gRSource.Controls.Add(Me.bRBrowse)
        Me.gRSource.Controls.Add(Me.tRSource)
        Me.gRSource.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gRSource.Location = New System.Drawing.Point(8, 4)
        Me.gRSource.Name = "gRSource"
        Me.gRSource.Size = New System.Drawing.Size(240, 48)
        Me.gRSource.TabIndex = 20
        Me.gRSource.TabStop = False
        Me.gRSource.Text = "Source:"
        '
        'bRBrowse
        '
        Me.bRBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bRBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bRBrowse.Location = New System.Drawing.Point(204, 16)
        Me.bRBrowse.Name = "bRBrowse"
        Me.bRBrowse.Size = New System.Drawing.Size(24, 21)
        Me.bRBrowse.TabIndex = 1
        Me.bRBrowse.Text = "..."
        '
        'tRSource
        '
        Me.tRSource.Location = New System.Drawing.Point(8, 16)
        Me.tRSource.Name = "tRSource"
        Me.tRSource.Size = New System.Drawing.Size(192, 21)
        Me.tRSource.TabIndex = 0
        Me.tRSource.Text = ""
        '
        'pRFlag
        '
        Me.pRFlag.BackColor = System.Drawing.Color.Transparent
        Me.pRFlag.Image = CType(resources.GetObject("pRFlag.Image"), System.Drawing.Image)
        Me.pRFlag.Location = New System.Drawing.Point(8, 208)
        Me.pRFlag.Name = "pRFlag"
        Me.pRFlag.Size = New System.Drawing.Size(48, 48)
        Me.pRFlag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pRFlag.TabIndex = 15
        Me.pRFlag.TabStop = False
        '
        'tBackup
        '
        Me.tBackup.BackgroundImage = CType(resources.GetObject("tBackup.BackgroundImage"), System.Drawing.Image)
        Me.tBackup.Controls.Add(Me.bBAll)
        Me.tBackup.Controls.Add(Me.gBSB)
        Me.tBackup.Controls.Add(Me.pBFlag)
        Me.tBackup.Controls.Add(Me.bBackup)
        Me.tBackup.Controls.Add(Me.gBOptions)
        Me.tBackup.Controls.Add(Me.gBDestination)
        Me.tBackup.Location = New System.Drawing.Point(4, 22)
        Me.tBackup.Name = "tBackup"
        Me.tBackup.Size = New System.Drawing.Size(256, 262)
        Me.tBackup.TabIndex = 0
        Me.tBackup.Text = "Backup"
        '
        'bBAll
        '
        Me.bBAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bBAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBAll.Location = New System.Drawing.Point(160, 232)
        Me.bBAll.Name = "bBAll"
        Me.bBAll.Size = New System.Drawing.Size(80, 23)
        Me.bBAll.TabIndex = 19
        Me.bBAll.Text = "Un/Check All"
        '
        'gBSB
        '
        Me.gBSB.BackColor = System.Drawing.Color.Transparent
        Me.gBSB.Controls.Add(Me.lBSB)
        Me.gBSB.Location = New System.Drawing.Point(64, 200)
        Me.gBSB.Name = "gBSB"
        Me.gBSB.Size = New System.Drawing.Size(184, 24)
        Me.gBSB.TabIndex = 18
        Me.gBSB.TabStop = False
        '
        'lBSB
        '
        Me.lBSB.BackColor = System.Drawing.Color.Transparent
        Me.lBSB.Location = New System.Drawing.Point(2, 3)
        Me.lBSB.Name = "lBSB"
        Me.lBSB.Size = New System.Drawing.Size(184, 23)
        Me.lBSB.TabIndex = 18
        Me.lBSB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pBFlag
        '
        Me.pBFlag.BackColor = System.Drawing.Color.Transparent
        Me.pBFlag.Image = CType(resources.GetObject("pBFlag.Image"), System.Drawing.Image)
        Me.pBFlag.Location = New System.Drawing.Point(8, 208)
        Me.pBFlag.Name = "pBFlag"
        Me.pBFlag.Size = New System.Drawing.Size(48, 48)
        Me.pBFlag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pBFlag.TabIndex = 16
        Me.pBFlag.TabStop = False
        '
        'bBackup
        '
        Me.bBackup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bBackup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBackup.Location = New System.Drawing.Point(72, 232)
        Me.bBackup.Name = "bBackup"
        Me.bBackup.Size = New System.Drawing.Size(80, 23)
        Me.bBackup.TabIndex = 14
        Me.bBackup.Text = "Backup"
        '
        'gBOptions
        '
        Me.gBOptions.BackColor = System.Drawing.Color.Transparent
        Me.gBOptions.Controls.Add(Me.cBToolbar)
        Me.gBOptions.Controls.Add(Me.cBWand)
        Me.gBOptions.Controls.Add(Me.cBDownloads)
        Me.gBOptions.Controls.Add(Me.cBCookies)
        Me.gBOptions.Controls.Add(Me.cBSearch)
        Me.gBOptions.Controls.Add(Me.cBPreferences)
        Me.gBOptions.Controls.Add(Me.cBBookmarks)
        Me.gBOptions.Controls.Add(Me.cBNotes)
        Me.gBOptions.Controls.Add(Me.cBContacts)
        Me.gBOptions.Controls.Add(Me.cBSessions)
        Me.gBOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gBOptions.Location = New System.Drawing.Point(8, 54)
        Me.gBOptions.Name = "gBOptions"
        Me.gBOptions.Size = New System.Drawing.Size(240, 144)
        Me.gBOptions.TabIndex = 13
        Me.gBOptions.TabStop = False
        Me.gBOptions.Text = "Options:"
        '
        'cBToolbar
        '
        Me.cBToolbar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBToolbar.ImageIndex = 0
        Me.cBToolbar.ImageList = Me.IL
        Me.cBToolbar.Location = New System.Drawing.Point(128, 112)
        Me.cBToolbar.Name = "cBToolbar"
        Me.cBToolbar.TabIndex = 14
        Me.cBToolbar.Text = "Toolbar"
        '
        'cBWand
        '
        Me.cBWand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBWand.ImageIndex = 0
        Me.cBWand.ImageList = Me.IL
        Me.cBWand.Location = New System.Drawing.Point(8, 88)
        Me.cBWand.Name = "cBWand"
        Me.cBWand.TabIndex = 13
        Me.cBWand.Text = "Wand"
        '
        'cBDownloads
        '
        Me.cBDownloads.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBDownloads.ImageIndex = 0
        Me.cBDownloads.ImageList = Me.IL
        Me.cBDownloads.Location = New System.Drawing.Point(128, 88)
        Me.cBDownloads.Name = "cBDownloads"
        Me.cBDownloads.TabIndex = 12
        Me.cBDownloads.Text = "Downloads"
        '
        'cBCookies
        '
        Me.cBCookies.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBCookies.ImageIndex = 0
        Me.cBCookies.ImageList = Me.IL
        Me.cBCookies.Location = New System.Drawing.Point(128, 64)
        Me.cBCookies.Name = "cBCookies"
        Me.cBCookies.TabIndex = 11
        Me.cBCookies.Text = "Cookies"
        '
        'cBSearch
        '
        Me.cBSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBSearch.ImageIndex = 0
        Me.cBSearch.ImageList = Me.IL
        Me.cBSearch.Location = New System.Drawing.Point(128, 40)
        Me.cBSearch.Name = "cBSearch"
        Me.cBSearch.TabIndex = 10
        Me.cBSearch.Text = "Search"
        '
        'cBPreferences
        '
        Me.cBPreferences.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBPreferences.ImageIndex = 0
        Me.cBPreferences.ImageList = Me.IL
        Me.cBPreferences.Location = New System.Drawing.Point(128, 16)
        Me.cBPreferences.Name = "cBPreferences"
        Me.cBPreferences.TabIndex = 9
        Me.cBPreferences.Text = "Preferences"
        '
        'cBBookmarks
        '
        Me.cBBookmarks.Checked = True
        Me.cBBookmarks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cBBookmarks.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBBookmarks.ImageIndex = 1
        Me.cBBookmarks.ImageList = Me.IL
        Me.cBBookmarks.Location = New System.Drawing.Point(8, 16)
        Me.cBBookmarks.Name = "cBBookmarks"
        Me.cBBookmarks.TabIndex = 8
        Me.cBBookmarks.Text = "Bookmarks"
        '
        'cBNotes
        '
        Me.cBNotes.Checked = True
        Me.cBNotes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cBNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBNotes.ImageIndex = 1
        Me.cBNotes.ImageList = Me.IL
        Me.cBNotes.Location = New System.Drawing.Point(8, 40)
        Me.cBNotes.Name = "cBNotes"
        Me.cBNotes.TabIndex = 7
        Me.cBNotes.Text = "Notes"
        '
        'cBContacts
        '
        Me.cBContacts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBContacts.ImageIndex = 0
        Me.cBContacts.ImageList = Me.IL
        Me.cBContacts.Location = New System.Drawing.Point(8, 64)
        Me.cBContacts.Name = "cBContacts"
        Me.cBContacts.TabIndex = 6
        Me.cBContacts.Text = "Contacts"
        '
        'cBSessions
        '
        Me.cBSessions.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBSessions.ImageIndex = 0
        Me.cBSessions.ImageList = Me.IL
        Me.cBSessions.Location = New System.Drawing.Point(8, 112)
        Me.cBSessions.Name = "cBSessions"
        Me.cBSessions.TabIndex = 5
        Me.cBSessions.Text = "Sessions"
        '
        'gBDestination
        '
        Me.gBDestination.BackColor = System.Drawing.Color.Transparent
        Me.gBDestination.Controls.Add(Me.bBBrowse)
        Me.gBDestination.Controls.Add(Me.tBDest)
        Me.gBDestination.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gBDestination.Location = New System.Drawing.Point(8, 4)
        Me.gBDestination.Name = "gBDestination"
        Me.gBDestination.Size = New System.Drawing.Size(240, 48)
        Me.gBDestination.TabIndex = 12
        Me.gBDestination.TabStop = False
        Me.gBDestination.Text = "Destination:"
        '
        'bBBrowse
        '
        Me.bBBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bBBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBBrowse.Location = New System.Drawing.Point(204, 16)
        Me.bBBrowse.Name = "bBBrowse"
        Me.bBBrowse.Size = New System.Drawing.Size(24, 21)
        Me.bBBrowse.TabIndex = 1
        Me.bBBrowse.Text = "..."
        '
        'tBDest
        '
        Me.tBDest.Location = New System.Drawing.Point(8, 16)
        Me.tBDest.Name = "tBDest"
        Me.tBDest.Size = New System.Drawing.Size(192, 21)
        Me.tBDest.TabIndex = 0
        Me.tBDest.Text = ""
        '
        'tPreferences
        '
        Me.tPreferences.BackgroundImage = CType(resources.GetObject("tPreferences.BackgroundImage"), System.Drawing.Image)
        Me.tPreferences.Controls.Add(Me.gProfile)
        Me.tPreferences.Controls.Add(Me.gTask)
        Me.tPreferences.Controls.Add(Me.gBackground)
        Me.tPreferences.Controls.Add(Me.gT)
        Me.tPreferences.Location = New System.Drawing.Point(4, 22)
        Me.tPreferences.Name = "tPreferences"
        Me.tPreferences.Size = New System.Drawing.Size(256, 262)
        Me.tPreferences.TabIndex = 2
        Me.tPreferences.Text = "Preferences"
        '
        'gProfile
        '
        Me.gProfile.BackColor = System.Drawing.Color.Transparent
        Me.gProfile.Controls.Add(Me.rCurUsr)
        Me.gProfile.Controls.Add(Me.rAllUsr)
        Me.gProfile.Controls.Add(Me.bOBrowse)
        Me.gProfile.Controls.Add(Me.tODir)
        Me.gProfile.Location = New System.Drawing.Point(8, 124)
        Me.gProfile.Name = "gProfile"
        Me.gProfile.Size = New System.Drawing.Size(240, 100)
        Me.gProfile.TabIndex = 4
        Me.gProfile.TabStop = False
        Me.gProfile.Text = "Opera Profile"
        '
        'rCurUsr
        '
        Me.rCurUsr.Location = New System.Drawing.Point(8, 72)
        Me.rCurUsr.Name = "rCurUsr"
        Me.rCurUsr.Size = New System.Drawing.Size(152, 24)
        Me.rCurUsr.TabIndex = 7
        Me.rCurUsr.Text = "Current User (Custom)"
        '
        'rAllUsr
        '
        Me.rAllUsr.Checked = True
        Me.rAllUsr.Location = New System.Drawing.Point(8, 48)
        Me.rAllUsr.Name = "rAllUsr"
        Me.rAllUsr.Size = New System.Drawing.Size(152, 24)
        Me.rAllUsr.TabIndex = 6
        Me.rAllUsr.TabStop = True
        Me.rAllUsr.Text = "All Users (Default)"
        '
        'bOBrowse
        '
        Me.bOBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bOBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bOBrowse.Location = New System.Drawing.Point(206, 18)
        Me.bOBrowse.Name = "bOBrowse"
        Me.bOBrowse.Size = New System.Drawing.Size(24, 21)
        Me.bOBrowse.TabIndex = 5
        Me.bOBrowse.Text = "..."
        '
        'tODir
        '
        Me.tODir.Location = New System.Drawing.Point(10, 18)
        Me.tODir.Name = "tODir"
        Me.tODir.Size = New System.Drawing.Size(192, 21)
        Me.tODir.TabIndex = 4
        Me.tODir.Text = ""
        '
        'gTask
        '
        Me.gTask.BackColor = System.Drawing.Color.Transparent
        Me.gTask.Controls.Add(Me.cSystemTray)
        Me.gTask.Controls.Add(Me.cShowInTaskbar)
        Me.gTask.Location = New System.Drawing.Point(8, 88)
        Me.gTask.Name = "gTask"
        Me.gTask.Size = New System.Drawing.Size(240, 32)
        Me.gTask.TabIndex = 3
        Me.gTask.TabStop = False
        '
        'cSystemTray
        '
        Me.cSystemTray.Location = New System.Drawing.Point(128, 8)
        Me.cSystemTray.Name = "cSystemTray"
        Me.cSystemTray.TabIndex = 1
        Me.cSystemTray.Text = "System Tray"
        '
        'cShowInTaskbar
        '
        Me.cShowInTaskbar.Checked = True
        Me.cShowInTaskbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cShowInTaskbar.Location = New System.Drawing.Point(8, 8)
        Me.cShowInTaskbar.Name = "cShowInTaskbar"
        Me.cShowInTaskbar.Size = New System.Drawing.Size(120, 24)
        Me.cShowInTaskbar.TabIndex = 0
        Me.cShowInTaskbar.Text = "Show In Taskbar"
        '
        'gBackground
        '
        Me.gBackground.BackColor = System.Drawing.Color.Transparent
        Me.gBackground.Controls.Add(Me.bPBrowse)
        Me.gBackground.Controls.Add(Me.tPDir)
        Me.gBackground.Location = New System.Drawing.Point(8, 38)
        Me.gBackground.Name = "gBackground"
        Me.gBackground.Size = New System.Drawing.Size(240, 48)
        Me.gBackground.TabIndex = 2
        Me.gBackground.TabStop = False
        Me.gBackground.Text = "Background"
        '
        'bPBrowse
        '
        Me.bPBrowse.Enabled = False
        Me.bPBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bPBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPBrowse.Location = New System.Drawing.Point(206, 18)
        Me.bPBrowse.Name = "bPBrowse"
        Me.bPBrowse.Size = New System.Drawing.Size(24, 21)
        Me.bPBrowse.TabIndex = 3
        Me.bPBrowse.Text = "..."
        '
        'tPDir
        '
        Me.tPDir.Enabled = False
        Me.tPDir.Location = New System.Drawing.Point(10, 18)
        Me.tPDir.Name = "tPDir"
        Me.tPDir.Size = New System.Drawing.Size(192, 21)
        Me.tPDir.TabIndex = 2
        Me.tPDir.Text = ""
        '
        'gT
        '
        Me.gT.BackColor = System.Drawing.Color.Transparent
        Me.gT.Controls.Add(Me.cTopMost)
        Me.gT.Controls.Add(Me.cBackground)
        Me.gT.Location = New System.Drawing.Point(8, 4)
        Me.gT.Name = "gT"
        Me.gT.Size = New System.Drawing.Size(240, 32)
        Me.gT.TabIndex = 1
        Me.gT.TabStop = False
        '
        'cTopMost
        '
        Me.cTopMost.Location = New System.Drawing.Point(128, 8)
        Me.cTopMost.Name = "cTopMost"
        Me.cTopMost.TabIndex = 1
        Me.cTopMost.Text = "TopMost"
        '
        'cBackground
        '
        Me.cBackground.Location = New System.Drawing.Point(8, 8)
        Me.cBackground.Name = "cBackground"
        Me.cBackground.TabIndex = 0
        Me.cBackground.Text = "Background"
        '
        'NI
        '
        Me.NI.Icon = CType(resources.GetObject("NI.Icon"), System.Drawing.Icon)
        Me.NI.Text = ""
        Me.NI.Visible = True
        '
        'CM
        '
        Me.CM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mExit})
        '
        'mExit
        '
        Me.mExit.Index = 0
        Me.mExit.Text = "Exit"
        '
        'OBX
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(270, 294)
        Me.Controls.Add(Me.TC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "OBX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Opera BackupX"
        Me.TC.ResumeLayout(False)
        Me.tRestore.ResumeLayout(False)
        Me.gRSB.ResumeLayout(False)
        Me.gROptions.ResumeLayout(False)
        Me.gRSource.ResumeLayout(False)
        Me.tBackup.ResumeLayout(False)
        Me.gBSB.ResumeLayout(False)
        Me.gBOptions.ResumeLayout(False)
        Me.gBDestination.ResumeLayout(False)
        Me.tPreferences.ResumeLayout(False)
        Me.gProfile.ResumeLayout(False)
        Me.gTask.ResumeLayout(False)
        Me.gBackground.ResumeLayout(False)
        Me.gT.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cBWand As System.Windows.Forms.CheckBox
    Friend WithEvents cBDownloads As System.Windows.Forms.CheckBox
    Friend WithEvents cBCookies As System.Windows.Forms.CheckBox
    Friend WithEvents cBSearch As System.Windows.Forms.CheckBox
    Friend WithEvents cBPreferences As System.Windows.Forms.CheckBox
    Friend WithEvents cBBookmarks As System.Windows.Forms.CheckBox
    Friend WithEvents cBNotes As System.Windows.Forms.CheckBox
    Friend WithEvents cBContacts As System.Windows.Forms.CheckBox
    Friend WithEvents cBSessions As System.Windows.Forms.CheckBox
    Friend WithEvents gBDestination As System.Windows.Forms.GroupBox
    Friend WithEvents bBBrowse As System.Windows.Forms.Button
    Friend WithEvents tBDest As System.Windows.Forms.TextBox
    Friend WithEvents cBToolbar As System.Windows.Forms.CheckBox
    Friend WithEvents bBAll As System.Windows.Forms.Button
    Friend WithEvents cTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents gBackground As System.Windows.Forms.GroupBox
    Friend WithEvents bPBrowse As System.Windows.Forms.Button
    Friend WithEvents tPDir As System.Windows.Forms.TextBox
    Friend WithEvents gT As System.Windows.Forms.GroupBox
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents gBSB As System.Windows.Forms.GroupBox
    Friend WithEvents lBSB As System.Windows.Forms.Label
    Friend WithEvents gRSB As System.Windows.Forms.GroupBox
    Friend WithEvents lRSB As System.Windows.Forms.Label
    Friend WithEvents gROptions As System.Windows.Forms.GroupBox
    Friend WithEvents gRSource As System.Windows.Forms.GroupBox
    Friend WithEvents bRBrowse As System.Windows.Forms.Button
    Friend WithEvents bRAll As System.Windows.Forms.Button
    Friend WithEvents bRestore As System.Windows.Forms.Button
    Friend WithEvents cRToolbar As System.Windows.Forms.CheckBox
    Friend WithEvents cRWand As System.Windows.Forms.CheckBox
    Friend WithEvents cRDownloads As System.Windows.Forms.CheckBox
    Friend WithEvents cRCookies As System.Windows.Forms.CheckBox
    Friend WithEvents cRSearch As System.Windows.Forms.CheckBox
    Friend WithEvents cRPreferences As System.Windows.Forms.CheckBox
    Friend WithEvents cRBookmarks As System.Windows.Forms.CheckBox
    Friend WithEvents cRNotes As System.Windows.Forms.CheckBox
    Friend WithEvents cRContacts As System.Windows.Forms.CheckBox
    Friend WithEvents cRSessions As System.Windows.Forms.CheckBox
    Friend WithEvents tRSource As System.Windows.Forms.TextBox
    Friend WithEvents cBackground As System.Windows.Forms.CheckBox
    Friend WithEvents cShowInTaskbar As System.Windows.Forms.CheckBox
    Friend WithEvents cSystemTray As System.Windows.Forms.CheckBox
    Friend WithEvents NI As System.Windows.Forms.NotifyIcon
    Friend WithEvents CM As System.Windows.Forms.ContextMenu
    Friend WithEvents gBOptions As System.Windows.Forms.GroupBox
    Friend WithEvents mExit As System.Windows.Forms.MenuItem
    Friend WithEvents gTask As System.Windows.Forms.GroupBox
    Friend WithEvents gProfile As System.Windows.Forms.GroupBox
    Friend WithEvents bOBrowse As System.Windows.Forms.Button
    Friend WithEvents tODir As System.Windows.Forms.TextBox
    Friend WithEvents rCurUsr As System.Windows.Forms.RadioButton
    Friend WithEvents rAllUsr As System.Windows.Forms.RadioButton
End Class
