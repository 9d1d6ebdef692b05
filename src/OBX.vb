' Copies a chosen set of named profile files one way on Backup and the other way on Restore,
' between the profile folder in tODir and a single backup folder. It also keeps the form's options
' in the current user's registry between runs. Load reads each option from the key, creating the
' key first if it is absent, and pushes it into the controls, whose change handlers then refresh
' images, button states and paths. Closed writes the same values back and ends the process.
' Minimizing can move the form to a tray icon, and double-clicking that icon brings the form back.
Imports Microsoft.Win32

''' <summary>
''' Main form: copies the selected profile files between the profile folder in tODir and a flat
''' backup folder, and keeps its options under HKCU\Software\ZalneVio\OBX.
''' </summary>
Public Class OBX
    ''' <summary>
    ''' Load opens this key read-only and Closed opens it writable, and each closes it when it
    ''' succeeds. No other member uses it, so it holds no open key between those two handlers.
    ''' </summary>
    Dim RegKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Both profile paths end in a backslash because Backup and Restore append file names to tODir
    ''' with no separator. CurUsr &amp; "notes.adr", for example, gives a path ending in
    ''' \profile\notes.adr.
    ''' </summary>
    Dim CurUsr As String = Environment.GetEnvironmentVariable("APPDATA") & "\Opera\Opera\profile\"
    Dim AllUsr As String = Environment.GetEnvironmentVariable("PROGRAMFILES") & "\Opera\profile\"
    ''' <summary>
    ''' Used only by the two folder-browse handlers, to put back the previous folder text when the
    ''' dialog leaves an empty path.
    ''' </summary>
    Dim TmpStr As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The single-threaded apartment is needed by the folder and file dialogs this form opens, and
    ''' visual styles are enabled before the form is created.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New OBX())
    End Sub

    Private Sub OBX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again when Show In Taskbar recreates the window; reading the settings
        ' again would undo the change and close the key under the outer load.
        If RecreatingHandle Then Exit Sub
        Try
            ' IsKey reports False when the key is missing or cannot be opened, and CreateSubKey
            ' then makes it. The handle that CreateSubKey returns is replaced by the read-only
            ' open below.
            If Not IsKey(Registry.CurrentUser, "Software\ZalneVio\OBX") Then
                RegKey = Registry.CurrentUser.CreateSubKey("Software\ZalneVio\OBX")
            End If

            ' Each GetValue default applies when the name is missing, so a first run places the
            ' form at Top 200 and Left 200, with the defaults shown for every box.
            RegKey = Registry.CurrentUser.OpenSubKey("Software\ZalneVio\OBX", False)
            Me.Top = RegKey.GetValue("fTop", 200)
            Me.Left = RegKey.GetValue("fLeft", 200)
            ' Setting Prefs
            tPDir.Text = RegKey.GetValue("BackgroundPath")
            ' Booleans come back as the strings "True" or "False" that SetValue stored, and the
            ' string defaults use the same form. The implicit conversion turns either into a
            ' Checked value. Setting Checked fires the image handlers below only when the state
            ' actually changes.
            cBackground.Checked = RegKey.GetValue("fBackground", "False")
            cTopMost.Checked = RegKey.GetValue("fTopMost", "False")

            cShowInTaskbar.Checked = RegKey.GetValue("fTaskBar", "True")
            cSystemTray.Checked = RegKey.GetValue("fSysTray", "False")
            ' The tab index is saved as an integer, so it reads back as an Integer, with 0 on a
            ' first run.
            TC.SelectedIndex = RegKey.GetValue("fTab", 0)

            ' The stored profile path is applied first. Setting a radio on the next lines runs its
            ' handler, which overwrites tODir with AllUsr or CurUsr whenever that setting changes
            ' the radio's state.
            tODir.Text = RegKey.GetValue("OperaProfile", AllUsr)
            rAllUsr.Checked = RegKey.GetValue("rAllUsr", "True")
            rCurUsr.Checked = RegKey.GetValue("rCurUsr", "False")

            ' Setting Backup
            tBDest.Text = RegKey.GetValue("BackupPath", "C:\")
            cBBookmarks.Checked = RegKey.GetValue("BackupBookmarks", "True")
            cBNotes.Checked = RegKey.GetValue("BackupNotes", "True")
            cBContacts.Checked = RegKey.GetValue("BackupContacts", "False")
            cBWand.Checked = RegKey.GetValue("BackupWand", "False")
            cBSessions.Checked = RegKey.GetValue("BackupSessions", "False")
            cBPreferences.Checked = RegKey.GetValue("BackupPreferences", "False")
            cBSearch.Checked = RegKey.GetValue("BackupSearch", "False")
            cBCookies.Checked = RegKey.GetValue("BackupCookies", "False")
            cBDownloads.Checked = RegKey.GetValue("BackupDownloads", "False")
            cBToolbar.Checked = RegKey.GetValue("BackupToolbar", "False")

            ' Setting Restore
            tRSource.Text = RegKey.GetValue("RestorePath", "C:\")
            cRBookmarks.Checked = RegKey.GetValue("RestoreBookmarks", "True")
            cRNotes.Checked = RegKey.GetValue("RestoreNotes", "True")
            cRContacts.Checked = RegKey.GetValue("RestoreContacts", "False")
            cRWand.Checked = RegKey.GetValue("RestoreWand", "False")
            cRSessions.Checked = RegKey.GetValue("RestoreSessions", "False")
            cRPreferences.Checked = RegKey.GetValue("RestorePreferences", "False")
            cRSearch.Checked = RegKey.GetValue("RestoreSearch", "False")
            cRCookies.Checked = RegKey.GetValue("RestoreCookies", "False")
            cRDownloads.Checked = RegKey.GetValue("RestoreDownloads", "False")
            cRToolbar.Checked = RegKey.GetValue("RestoreToolbar", "False")

            ' CheckDest needs tBDest, and SetBG needs tPDir, so both run only after those boxes
            ' are filled from the registry.
            RegKey.Close()
            Me.CheckDest()
            Me.SetBG()
            lBSB.Text = "Ready for action..."
            lRSB.Text = "Ready for action..."
            ' This shows the form in the normal state and hides the tray icon, so the form starts
            ' visible whatever state it was in when last closed.
            NI_DoubleClick(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX")
        End Try
    End Sub

    Private Sub OBX_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Try
            ' The window is restored before saving, so the Top and Left written below are those of
            ' the normal window, not of a minimized or hidden one.
            NI_DoubleClick(sender, e)
            ' Saving Prefs
            RegKey = Registry.CurrentUser.OpenSubKey("Software\ZalneVio\OBX", True)
            RegKey.SetValue("fTop", Me.Top)
            RegKey.SetValue("fLeft", Me.Left)
            RegKey.SetValue("BackgroundPath", tPDir.Text)
            ' A Boolean is stored as its string form, "True" or "False", which Load converts back
            ' with its string defaults.
            RegKey.SetValue("fBackground", cBackground.Checked)
            RegKey.SetValue("fTopMost", cTopMost.Checked)

            RegKey.SetValue("fTaskBar", cShowInTaskbar.Checked)
            RegKey.SetValue("fSysTray", cSystemTray.Checked)
            RegKey.SetValue("fTab", TC.SelectedIndex)

            RegKey.SetValue("OperaProfile", tODir.Text)
            RegKey.SetValue("rAllUsr", rAllUsr.Checked)
            RegKey.SetValue("rCurUsr", rCurUsr.Checked)

            ' Saving Backup
            RegKey.SetValue("BackupPath", tBDest.Text)
            RegKey.SetValue("BackupBookmarks", cBBookmarks.Checked)
            RegKey.SetValue("BackupNotes", cBNotes.Checked)
            RegKey.SetValue("BackupContacts", cBContacts.Checked)
            RegKey.SetValue("BackupWand", cBWand.Checked)
            RegKey.SetValue("BackupSessions", cBSessions.Checked)
            RegKey.SetValue("BackupPreferences", cBPreferences.Checked)
            RegKey.SetValue("BackupSearch", cBSearch.Checked)
            RegKey.SetValue("BackupCookies", cBCookies.Checked)
            RegKey.SetValue("BackupDownloads", cBDownloads.Checked)
            RegKey.SetValue("BackupToolbar", cBToolbar.Checked)

            ' Saving Restore
            RegKey.SetValue("RestorePath", tRSource.Text)
            RegKey.SetValue("RestoreBookmarks", cRBookmarks.Checked)
            RegKey.SetValue("RestoreNotes", cRNotes.Checked)
            RegKey.SetValue("RestoreContacts", cRContacts.Checked)
            RegKey.SetValue("RestoreWand", cRWand.Checked)
            RegKey.SetValue("RestoreSessions", cRSessions.Checked)
            RegKey.SetValue("RestorePreferences", cRPreferences.Checked)
            RegKey.SetValue("RestoreSearch", cRSearch.Checked)
            RegKey.SetValue("RestoreCookies", cRCookies.Checked)
            RegKey.SetValue("RestoreDownloads", cRDownloads.Checked)
            RegKey.SetValue("RestoreToolbar", cRToolbar.Checked)

            RegKey.Close()
            ' End terminates the process at once, so no later handler runs. mExit_Click depends on
            ' this to quit through this routine.
            Me.Dispose(True)
            End
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX")
        End Try
    End Sub

    Private Sub OBX_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The tray path is taken only when the option is ticked and the form is minimized. The
        ' form is hidden and the icon and context menu take its place until NI_DoubleClick
        ' reverses it.
        If cSystemTray.Checked Then
            If WindowState = FormWindowState.Minimized Then
                Me.Hide()
                NI.Icon = Me.Icon
                NI.Visible = True
                NI.ContextMenu = CM
            End If
        End If
    End Sub

    ''' <summary>
    ''' Probes by opening the key writable and closing it at once. On Error Resume Next turns any
    ''' failure, including denied write access, into the Boolean default False.
    ''' </summary>
    Function IsKey(ByVal hKey As RegistryKey, ByVal strPath As String) As Boolean
        On Error Resume Next
        Dim myKey As RegistryKey = hKey.OpenSubKey(strPath, True)
        If Not myKey Is Nothing Then
            IsKey = True
            myKey.Close()
        End If
    End Function

    ''' <summary>
    ''' Enables both Backup and Restore from the backup-destination text alone. The restore-source
    ''' text plays no part, even when the call comes from tRSource_TextChanged.
    ''' </summary>
    Private Function CheckDest()
        If tBDest.Text = "" Then
            bBackup.Enabled = False
            bRestore.Enabled = False
        Else
            bBackup.Enabled = True
            bRestore.Enabled = True
        End If
    End Function

    ''' <summary>
    ''' Copies one profile file into the flat destination, overwriting any file already there. For
    ''' tODir ...\profile\ and tBDest D:\bk, notes.adr goes from ...\profile\notes.adr to
    ''' D:\bk\notes.adr. Up to three sources are tried in turn, and all of them write to the same
    ''' target name.
    ''' </summary>
    Private Function Backup(ByVal FileName As String)
        Try
            If IO.File.Exists(tODir.Text & FileName) Then
                IO.File.Copy(tODir.Text & FileName, tBDest.Text & "\" & FileName, True)
            End If

            ' The subfolder checks depend on the checkbox, not on the file name, so with Toolbar
            ' ticked every name being backed up is also looked for in toolbar\. A file found there
            ' overwrites the root copy in the destination, because both use one target name.
            If IO.File.Exists(tODir.Text & "toolbar\" & FileName) And cBToolbar.Checked Then
                IO.File.Copy(tODir.Text & "toolbar\" & FileName, tBDest.Text & "\" & FileName, True)
            End If

            If IO.File.Exists(tODir.Text & "sessions\" & FileName) And cBSessions.Checked Then
                IO.File.Copy(tODir.Text & "sessions\" & FileName, tBDest.Text & "\" & FileName, True)
            End If

        Catch ex As Exception
            ' Errors are caught per file, so bBackup_Click goes on to the next ticked file after
            ' the message box.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX - Backup")
        End Try
    End Function

    ''' <summary>
    ''' Does the reverse of Backup: it copies source folder plus backslash plus name into the
    ''' profile root, overwriting. For tRSource D:\bk, notes.adr goes from D:\bk\notes.adr into
    ''' tODir. Any failure ends this file only.
    ''' </summary>
    Private Function Restore(ByVal FileName As String)
        Try
            If IO.File.Exists(tRSource.Text & "\" & FileName) Then
                IO.File.Copy(tRSource.Text & "\" & FileName, tODir.Text & FileName, True)
            End If

            ' The Toolbar and Sessions files, which come here only when ticked, are also written
            ' into their subfolders. A missing subfolder raises an error that is shown in the
            ' message box below.
            If IO.File.Exists(tRSource.Text & "\" & FileName) And FileName = "standard_toolbar (1).ini" Then
                IO.File.Copy(tRSource.Text & "\" & FileName, tODir.Text & "toolbar\" & FileName, True)
            End If

            If IO.File.Exists(tRSource.Text & "\" & FileName) And FileName = "opera.win" Then
                IO.File.Copy(tRSource.Text & "\" & FileName, tODir.Text & "sessions\" & FileName, True)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX - Restore")
        End Try
    End Function

    ''' <summary>
    ''' Loads the picture three separate times so that each tab owns its own Image, and releasing
    ''' one leaves the others intact. An empty tPDir jumps to Finish and keeps the current
    ''' backgrounds. This runs whether or not cBackground is ticked.
    ''' </summary>
    Private Function SetBG()
        Try
            If tPDir.Text = "" Then GoTo Finish
            ' The current images are captured before replacement so they can be released once the
            ' new ones are in place. If any load throws, the release loop is skipped.
            Dim OldBG() As Image = {tBackup.BackgroundImage, tRestore.BackgroundImage, tPreferences.BackgroundImage}
            tBackup.BackgroundImage = Image.FromFile(tPDir.Text)
            tRestore.BackgroundImage = Image.FromFile(tPDir.Text)
            tPreferences.BackgroundImage = Image.FromFile(tPDir.Text)
            ' The replaced images are released, so they no longer hold their files.
            For Each Img As Image In OldBG
                Img.Dispose()
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX - Background")
        End Try

Finish:
    End Function

    ''' <summary>
    ''' Backup checkboxes show image 0 when unticked and image 1 when ticked. The ElseIf covers the
    ''' only other Boolean value, and each handler below repeats this pattern for its own box.
    ''' </summary>
    Private Sub cBBookmarks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBBookmarks.CheckedChanged
        If cBBookmarks.Checked = False Then
            cBBookmarks.Image = IL.Images.Item(0)
        ElseIf cBBookmarks.Checked = True Then
            cBBookmarks.Image = IL.Images.Item(1)
        End If
    End Sub

    Private Sub cBNotes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBNotes.CheckedChanged
        If cBNotes.Checked = False Then
            cBNotes.Image = IL.Images.Item(0)
        ElseIf cBNotes.Checked = True Then
            cBNotes.Image = IL.Images.Item(1)
        End If
    End Sub

    Private Sub cBContacts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBContacts.CheckedChanged
        If cBContacts.Checked = False Then
            cBContacts.Image = IL.Images.Item(0)
        ElseIf cBContacts.Checked = True Then
            cBContacts.Image = IL.Images.Item(1)
        End If
    End Sub

    Private Sub cBWand_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBWand.CheckedChanged
        If cBWand.Checked = False Then
            cBWand.Image = IL.Images.Item(0)
        ElseIf cBWand.Checked = True Then
            cBWand.Image = IL.Images.Item(1)
        End If
    End Sub

    ''' <summary>
    ''' Besides its image, this box's state decides whether Backup also looks for each file in the
    ''' sessions subfolder.
    ''' </summary>
    Private Sub cBSessions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBSessions.CheckedChanged
        If cBSessions.Checked = False Then
            cBSessions.Image = IL.Images.Item(0)
        ElseIf cBSessions.Checked = True Then
            cBSessions.Image = IL.Images.Item(1)
        End If
    End Sub

    Private Sub cBPreferences_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBPreferences.CheckedChanged
        If cBPreferences.Checked = False Then
            cBPreferences.Image = IL.Images.Item(0)
        ElseIf cBPreferences.Checked = True Then
            cBPreferences.Image = IL.Images.Item(1)
        End If
    End Sub

    Private Sub cBSearch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBSearch.CheckedChanged
        If cBSearch.Checked = False Then
            cBSearch.Image = IL.Images.Item(0)
        ElseIf cBSearch.Checked = True Then
            cBSearch.Image = IL.Images.Item(1)
        End If
    End Sub

    Private Sub cBCookies_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBCookies.CheckedChanged
        If cBCookies.Checked = False Then
            cBCookies.Image = IL.Images.Item(0)
        ElseIf cBCookies.Checked = True Then
            cBCookies.Image = IL.Images.Item(1)
        End If
    End Sub

    Private Sub cBDownloads_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBDownloads.CheckedChanged
        If cBDownloads.Checked = False Then
            cBDownloads.Image = IL.Images.Item(0)
        ElseIf cBDownloads.Checked = True Then
            cBDownloads.Image = IL.Images.Item(1)
        End If
    End Sub

    ''' <summary>
    ''' Besides its image, this box's state decides whether Backup also looks for each file in the
    ''' toolbar subfolder.
    ''' </summary>
    Private Sub cBToolbar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBToolbar.CheckedChanged
        If cBToolbar.Checked = False Then
            cBToolbar.Image = IL.Images.Item(0)
        ElseIf cBToolbar.Checked = True Then
            cBToolbar.Image = IL.Images.Item(1)
        End If
    End Sub

    ''' <summary>
    ''' Fires for typed, browsed and loaded text alike, so the button states follow every change to
    ''' the destination.
    ''' </summary>
    Private Sub tBDest_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tBDest.TextChanged
        CheckDest()
    End Sub

    ''' <summary>
    ''' FBD is shared with bRBrowse_Click, and the dialog result is not checked. On cancel the box
    ''' takes whatever SelectedPath the dialog still holds, which can be the last folder picked in
    ''' either handler. Only an empty path brings back the previous text.
    ''' </summary>
    Private Sub bBBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBBrowse.Click
        Try
            With FBD
                .Description = "Backup Opera Files ..."
                .RootFolder = Environment.SpecialFolder.Desktop
                .ShowNewFolderButton = True
                .ShowDialog()
                TmpStr = tBDest.Text
                tBDest.Text = .SelectedPath
                If .SelectedPath = "" Then tBDest.Text = TmpStr
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX - Backup")
        End Try
    End Sub

    ''' <summary>
    ''' Walks the ticked boxes in a fixed order, with one Backup call per file name. The status
    ''' reads done even if some copies failed, because Backup shows and absorbs its own errors.
    ''' </summary>
    Private Sub bBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBackup.Click
        Try
            If cBBookmarks.Checked Then Backup("opera6.adr")

            If cBNotes.Checked Then Backup("notes.adr")

            If cBContacts.Checked Then Backup("contacts.adr")

            If cBWand.Checked Then Backup("wand.dat")

            ' Ticking Sessions also switches on the sessions subfolder lookup inside Backup, so
            ' opera.win is looked for in both the root and sessions\.
            If cBSessions.Checked Then Backup("opera.win")

            If cBPreferences.Checked Then Backup("opera6.ini")

            If cBSearch.Checked Then Backup("search.ini")

            If cBCookies.Checked Then Backup("cookies4.dat")

            If cBDownloads.Checked Then Backup("download.dat")

            ' Restore matches this exact name, including the space and parentheses, to decide when
            ' to write into the toolbar subfolder.
            If cBToolbar.Checked Then Backup("standard_toolbar (1).ini")

            lBSB.Text = "Backup is Done..."

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX - Backup")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the status line once the pointer leaves the button, so the done message stays only
    ''' while the pointer is over the button.
    ''' </summary>
    Private Sub bBackup_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBackup.MouseLeave
        lBSB.Text = "Ready for action..."
    End Sub

    ''' <summary>
    ''' The toggle is keyed on Bookmarks alone: when it is ticked all ten boxes are cleared, and
    ''' otherwise all ten are ticked. With only Notes ticked, for example, a click ticks every box.
    ''' </summary>
    Private Sub bBAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBAll.Click
        If cBBookmarks.Checked = True Then
            cBBookmarks.Checked = False
            cBNotes.Checked = False
            cBContacts.Checked = False
            cBWand.Checked = False
            cBSessions.Checked = False
            cBPreferences.Checked = False
            cBSearch.Checked = False
            cBCookies.Checked = False
            cBDownloads.Checked = False
            cBToolbar.Checked = False

        ElseIf cBBookmarks.Checked = False Then
            cBBookmarks.Checked = True
            cBNotes.Checked = True
            cBContacts.Checked = True
            cBWand.Checked = True
            cBSessions.Checked = True
            cBPreferences.Checked = True
            cBSearch.Checked = True
            cBCookies.Checked = True
            cBDownloads.Checked = True
            cBToolbar.Checked = True

        End If
    End Sub

    ''' <summary>
    ''' Restore checkboxes use image 0 when unticked and image 2 when ticked, unlike the backup set,
    ''' which uses 1. The handlers below follow the same pattern.
    ''' </summary>
    Private Sub cRBookmarks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRBookmarks.CheckedChanged
        If cRBookmarks.Checked = False Then
            cRBookmarks.Image = IL.Images.Item(0)
        ElseIf cRBookmarks.Checked = True Then
            cRBookmarks.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRNotes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRNotes.CheckedChanged
        If cRNotes.Checked = False Then
            cRNotes.Image = IL.Images.Item(0)
        ElseIf cRNotes.Checked = True Then
            cRNotes.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRContacts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRContacts.CheckedChanged
        If cRContacts.Checked = False Then
            cRContacts.Image = IL.Images.Item(0)
        ElseIf cRContacts.Checked = True Then
            cRContacts.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRWand_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRWand.CheckedChanged
        If cRWand.Checked = False Then
            cRWand.Image = IL.Images.Item(0)
        ElseIf cRWand.Checked = True Then
            cRWand.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRSessions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRSessions.CheckedChanged
        If cRSessions.Checked = False Then
            cRSessions.Image = IL.Images.Item(0)
        ElseIf cRSessions.Checked = True Then
            cRSessions.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRPreferences_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRPreferences.CheckedChanged
        If cRPreferences.Checked = False Then
            cRPreferences.Image = IL.Images.Item(0)
        ElseIf cRPreferences.Checked = True Then
            cRPreferences.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRSearch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRSearch.CheckedChanged
        If cRSearch.Checked = False Then
            cRSearch.Image = IL.Images.Item(0)
        ElseIf cRSearch.Checked = True Then
            cRSearch.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRCookies_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRCookies.CheckedChanged
        If cRCookies.Checked = False Then
            cRCookies.Image = IL.Images.Item(0)
        ElseIf cRCookies.Checked = True Then
            cRCookies.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRDownloads_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRDownloads.CheckedChanged
        If cRDownloads.Checked = False Then
            cRDownloads.Image = IL.Images.Item(0)
        ElseIf cRDownloads.Checked = True Then
            cRDownloads.Image = IL.Images.Item(2)
        End If
    End Sub

    Private Sub cRToolbar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cRToolbar.CheckedChanged
        If cRToolbar.Checked = False Then
            cRToolbar.Image = IL.Images.Item(0)
        ElseIf cRToolbar.Checked = True Then
            cRToolbar.Image = IL.Images.Item(2)
        End If
    End Sub

    ''' <summary>
    ''' The shared CheckDest reads only tBDest, so editing the restore source changes the buttons
    ''' only through that text.
    ''' </summary>
    Private Sub tRSource_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tRSource.TextChanged
        CheckDest()
    End Sub

    ''' <summary>
    ''' This uses the same shared FBD and the same fallback as bBBrowse_Click, so a cancelled dialog
    ''' can bring in the folder last picked for backup.
    ''' </summary>
    Private Sub bRBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRBrowse.Click
        Try
            With FBD
                .Description = "Restore Opera Files ..."
                .RootFolder = Environment.SpecialFolder.Desktop
                .ShowNewFolderButton = True
                .ShowDialog()
                TmpStr = tRSource.Text
                tRSource.Text = .SelectedPath
                If .SelectedPath = "" Then tRSource.Text = TmpStr
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX - Restore")
        End Try
    End Sub

    ''' <summary>
    ''' Same fixed order as backup. Restore itself also writes opera.win into sessions\ and the
    ''' toolbar file into toolbar\, as well as into the profile root.
    ''' </summary>
    Private Sub bRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRestore.Click
        Try
            If cRBookmarks.Checked Then Restore("opera6.adr")

            If cRNotes.Checked Then Restore("notes.adr")

            If cRContacts.Checked Then Restore("contacts.adr")

            If cRWand.Checked Then Restore("wand.dat")

            If cRSessions.Checked Then Restore("opera.win")

            If cRPreferences.Checked Then Restore("opera6.ini")

            If cRSearch.Checked Then Restore("search.ini")

            If cRCookies.Checked Then Restore("cookies4.dat")

            If cRDownloads.Checked Then Restore("download.dat")

            If cRToolbar.Checked Then Restore("standard_toolbar (1).ini")

            lRSB.Text = "Restore is Done..."

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX - Restore")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the restore done message once the pointer leaves the button.
    ''' </summary>
    Private Sub bRestore_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRestore.MouseLeave
        lRSB.Text = "Ready for action..."
    End Sub

    ''' <summary>
    ''' Keyed on Bookmarks alone, as in bBAll_Click: a ticked Bookmarks clears all ten restore
    ''' boxes, and otherwise all ten are ticked.
    ''' </summary>
    Private Sub bRAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRAll.Click
        If cRBookmarks.Checked = True Then
            cRBookmarks.Checked = False
            cRNotes.Checked = False
            cRContacts.Checked = False
            cRWand.Checked = False
            cRSessions.Checked = False
            cRPreferences.Checked = False
            cRSearch.Checked = False
            cRCookies.Checked = False
            cRDownloads.Checked = False
            cRToolbar.Checked = False

        ElseIf cRBookmarks.Checked = False Then
            cRBookmarks.Checked = True
            cRNotes.Checked = True
            cRContacts.Checked = True
            cRWand.Checked = True
            cRSessions.Checked = True
            cRPreferences.Checked = True
            cRSearch.Checked = True
            cRCookies.Checked = True
            cRDownloads.Checked = True
            cRToolbar.Checked = True

        End If
    End Sub

    ''' <summary>
    ''' Only enables or disables the path box and its browse button. It neither calls SetBG nor
    ''' removes a background already shown.
    ''' </summary>
    Private Sub cBackground_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBackground.CheckedChanged
        If cBackground.Checked = True Then
            tPDir.Enabled = True
            bPBrowse.Enabled = True
        ElseIf cBackground.Checked = False Then
            tPDir.Enabled = False
            bPBrowse.Enabled = False
        End If
    End Sub

    Private Sub cTopMost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTopMost.CheckedChanged
        If cTopMost.Checked = True Then
            Me.TopMost = True
        ElseIf cTopMost.Checked = False Then
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' The dialog result is not checked, so on cancel the path takes whatever FileName the dialog
    ''' still holds, and SetBG reloads it or skips when it is empty.
    ''' </summary>
    Private Sub bPBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPBrowse.Click
        Try
            With OFD
                .CheckPathExists = True
                .CheckFileExists = True
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                .Title = "Change Background ..."
                .ShowDialog()
                tPDir.Text = .FileName
                Me.SetBG()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OBX - Background")
        End Try
    End Sub

    ''' <summary>
    ''' Changing ShowInTaskbar recreates the window handle, which is why Load returns early while
    ''' RecreatingHandle is set.
    ''' </summary>
    Private Sub cShowInTaskbar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cShowInTaskbar.CheckedChanged
        If cShowInTaskbar.Checked = True Then
            Me.ShowInTaskbar = True
        ElseIf cShowInTaskbar.Checked = False Then
            Me.ShowInTaskbar = False
        End If
    End Sub

    ''' <summary>
    ''' Besides the tray double-click, this also runs from Load and Closed to bring the form to the
    ''' normal visible state. Any error is ignored silently.
    ''' </summary>
    Private Sub NI_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NI.DoubleClick
        Try
            Me.Show()
            Me.Focus()
            NI.Visible = False
            WindowState = FormWindowState.Normal
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs OBX_Closed directly, so the options are saved and the process ends without a normal
    ''' close of the form.
    ''' </summary>
    Private Sub mExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mExit.Click
        OBX_Closed(sender, e)
    End Sub

    ''' <summary>
    ''' Reacts only when this radio becomes ticked. Unticking it leaves tODir as the other radio's
    ''' handler sets it.
    ''' </summary>
    Private Sub rAllUsr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rAllUsr.CheckedChanged
        If rAllUsr.Checked = True Then
            tODir.Text = AllUsr
        End If
    End Sub

    ''' <summary>
    ''' CurUsr sits under APPDATA, so this selects the profile of the user running the program,
    ''' where AllUsr sits under the program files folder.
    ''' </summary>
    Private Sub rCurUsr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rCurUsr.CheckedChanged
        If rCurUsr.Checked = True Then
            tODir.Text = CurUsr
        End If
    End Sub
End Class
