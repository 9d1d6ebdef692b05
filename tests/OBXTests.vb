Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

''' <summary>
''' Tests of what the OBX window does, on the form as Main builds it, in the run's own HOME (so its own
''' registry), with folders made under Root and the profile radios pointed there through APPDATA and
''' PROGRAMFILES. The paths keep the program's backslashes; MONO_IOMAP=all maps them.
''' </summary>
Public Class OBXTests
    Implements IDisposable

    ''' <summary>
    ''' Every test rewrites or deletes this key under HKEY_CURRENT_USER, so it always starts from
    ''' the values it stores itself, or from no key at all.
    ''' </summary>
    Const Key As String = "Software\ZalneVio\OBX"
    ''' <summary>
    ''' The "N" format gives 32 hex digits with no dashes, so each test instance has its own folder
    ''' tree, and Dispose can delete that whole tree.
    ''' </summary>
    ReadOnly Root As String = IO.Path.Combine(IO.Path.GetTempPath(), "obx-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Matches the path the current-user radio builds from APPDATA, so backups read from here and
    ''' restores write here.
    ''' </summary>
    ReadOnly Profile As String = Root & "/appdata/Opera/Opera/profile"
    ''' <summary>
    ''' Read once for the class from a newly built form, and used as the exact window name that
    ''' xdotool searches for.
    ''' </summary>
    Shared ReadOnly Title As String = New Global.OBX.OBX().Text
    ''' <summary>
    ''' Holds the last form Open made, so Dispose can release it and Boxes can skip it when looking
    ''' for dialogs.
    ''' </summary>
    Dim Window As Global.OBX.OBX

    ''' <summary>
    ''' xUnit builds a new instance for each test, so these variables point at this test's own Root
    ''' before any form reads them.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("APPDATA", Root & "/appdata")
        Environment.SetEnvironmentVariable("PROGRAMFILES", Root & "/programs")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Window IsNot Nothing Then Window.Dispose()
        If IO.Directory.Exists(Root) Then IO.Directory.Delete(Root, True)
    End Sub

    ''' <summary>Replaces the OBX key with one that holds the given name and value pairs (none: no key).</summary>
    Sub Store(ParamArray pairs() As Object)
        ' Passing False means no exception when the key is absent, and values from an earlier test
        ' cannot leak into this one.
        Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        ' With no pairs the key stays absent, which is what the first-run test relies on.
        If pairs.Length = 0 Then Return
        Using stored = Registry.CurrentUser.CreateSubKey(Key)
            ' The pairs alternate name and value. SetValue picks the registry kind from the
            ' value's type, so the Integer 2 used later is stored as a number and the strings are
            ' stored as strings.
            For i = 0 To pairs.Length - 1 Step 2
                stored.SetValue(pairs(i), pairs(i + 1))
            Next
            ' Writes the values out before the form is built and reads them.
            stored.Flush()
        End Using
    End Sub

    Function Open(ParamArray pairs() As Object) As Global.OBX.OBX
        Store(pairs)
        Window = New Global.OBX.OBX()
        ' Showing the form, not just building it, is what raises its Load handling; a test that
        ' expects a box during start-up must wrap Open in Boxes.
        Window.Show()
        Return Window
    End Function

    ''' <summary>Makes the folder and the named files in it, each holding its own name.</summary>
    Function Folder(path As String, ParamArray names() As String) As String
        For Each name In names
            ' Names such as "toolbar/x.ini" need their subfolder created first.
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.Combine(path, name)))
            ' Each file's content is its relative name, so a test can tell which source a copy
            ' came from, for example "toolbar/standard_toolbar (1).ini".
            IO.File.WriteAllText(IO.Path.Combine(path, name), name)
        Next
        ' Also makes the folder when no names are given, as for an empty backup destination.
        IO.Directory.CreateDirectory(path)
        Return path
    End Function

    ''' <summary>Runs act while a timer answers each dialog or message box it opens (OK or Open) and returns their titles.</summary>
    Function Boxes(act As Action) As List(Of String)
        ' Remembers the boxes already answered, so a box that is still closing is not clicked a
        ' second time on the next tick.
        Dim answered As New List(Of Form)
        ' A Windows Forms timer ticks on the UI thread, and a modal dialog opened inside act runs
        ' its own message loop, so the ticks still arrive while act is blocked.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms
                                           If box IsNot Window AndAlso box.Visible AndAlso Not answered.Contains(box) Then
                                               answered.Add(box)
                                               ' Only one box is answered per tick. First throws if
                                               ' the box has no OK or Open button.
                                               box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK" OrElse b.Text = "Open").PerformClick()
                                               Return
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            act()
        End Using
        ' The titles come back in the order the boxes were answered, and a test can compare that
        ' order.
        Return answered.Select(Function(box) box.Text).ToList()
    End Function

    ''' <summary>
    ''' Pumps events every 20 ms for up to 10 seconds. On timeout it returns without error, so the
    ''' caller's own asserts report the failure.
    ''' </summary>
    Sub WaitFor(done As Func(Of Boolean))
        Dim limit = Date.Now.AddSeconds(10)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Function Run(file As String, args As String) As Process
        ' Redirecting standard output requires UseShellExecute to be False.
        Return Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    Function Windows() As String()
        ' The ^ and $ anchors make xdotool match only windows whose whole name is the form's
        ' title. It prints one decimal window id per line.
        Return Run("xdotool", "search --name ""^" & Title & "$""").StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>Waits for a window with the OBX title that is not among those before, and returns its X id.</summary>
    Function NewWindow(before() As String) As String
        ' Stays Nothing if no new window appears within WaitFor's 10 seconds.
        Dim id As String = Nothing
        WaitFor(Function()
                    id = Windows().Except(before).FirstOrDefault()
                    Return id IsNot Nothing
                End Function)
        Return id
    End Function

    Function Pixel(picture As Image) As Integer
        ' Reads only the top-left pixel; the tests use solid-colour images, so one pixel
        ' identifies the image.
        Return DirectCast(picture, Bitmap).GetPixel(0, 0).ToArgb()
    End Function

    <Fact>
    Public Sub StartOpensTheFourTabsAndCreatesTheKeyOnAFirstRun()
        ' No pairs means no key, as on a first run; the asserts below show the defaults and that
        ' starting creates the key.
        Dim f = Open()

        Assert.Equal({"About", "Restore", "Backup", "Preferences"}, f.TC.TabPages.Cast(Of TabPage).Select(Function(page) page.Text))
        Assert.Equal(3, f.IL.Images.Count)
        Assert.Equal("Ready for action...", f.lBSB.Text)
        Assert.Equal("Ready for action...", f.lRSB.Text)
        Assert.False(f.NI.Visible)
        Assert.NotNull(Registry.CurrentUser.OpenSubKey(Key))
        Assert.Equal("C:\", f.tBDest.Text)
        Assert.True(f.cBBookmarks.Checked And f.cRNotes.Checked And Not f.cBToolbar.Checked)
    End Sub

    <Fact>
    Public Sub BackupCopiesTheTickedFilesAndSkipsAMissingOne()
        ' The profile holds four files, two of them in subfolders. Only some of them match ticked
        ' boxes.
        Folder(Profile, "opera6.adr", "notes.adr", "toolbar/standard_toolbar (1).ini", "sessions/opera.win")
        Dim destination = Folder(Root & "/backup")
        Dim f = Open("BackupPath", destination, "rCurUsr", "True")
        f.TC.SelectedTab = f.tBackup
        f.cBContacts.Checked = True
        f.cBToolbar.Checked = True
        f.bBackup.PerformClick()

        ' Ordinal sorting fixes the order for comparison. The toolbar file lands flat in the
        ' destination, not in a toolbar subfolder.
        Assert.Equal({"notes.adr", "opera6.adr", "standard_toolbar (1).ini"}, IO.Directory.GetFiles(destination).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(name) name, StringComparer.Ordinal))
        Assert.Equal("toolbar/standard_toolbar (1).ini", IO.File.ReadAllText(destination & "/standard_toolbar (1).ini"))
        Assert.Equal("Backup is Done...", f.lBSB.Text)
        ' Calling the protected OnMouseLeave raises MouseLeave as if the pointer had left the
        ' button, and that puts the status back.
        GetType(Control).GetMethod("OnMouseLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.bBackup, {EventArgs.Empty})
        Assert.Equal("Ready for action...", f.lBSB.Text)
    End Sub

    <Fact>
    Public Sub BackupIntoAMissingFolderShowsItsBoxAndStillEnds()
        Folder(Profile, "opera6.adr")
        ' The destination folder is never created, so the copy cannot succeed.
        Dim f = Open("BackupPath", Root & "/nowhere", "rCurUsr", "True")
        f.TC.SelectedTab = f.tBackup

        ' Exactly one box is answered, and the status still reads done afterwards.
        Assert.Equal({"OBX - Backup"}, Boxes(AddressOf f.bBackup.PerformClick))
        Assert.Equal("Backup is Done...", f.lBSB.Text)
    End Sub

    <Fact>
    Public Sub RestoreCopiesIntoTheProfileAndItsTickedSubfolders()
        ' Only the toolbar subfolder exists in the profile, and the source holds files for the
        ' profile root, toolbar and sessions.
        Folder(Profile & "/toolbar")
        Dim source = Folder(Root & "/backup", "opera6.adr", "standard_toolbar (1).ini", "opera.win")
        Dim f = Open("RestorePath", source, "rCurUsr", "True")
        f.TC.SelectedTab = f.tRestore
        f.cRToolbar.Checked = True
        f.cRSessions.Checked = True

        ' Contains, not Equal, because the restore may open more boxes than the one titled "OBX -
        ' Restore".
        Assert.Contains("OBX - Restore", Boxes(AddressOf f.bRestore.PerformClick))
        Assert.Equal("opera6.adr", IO.File.ReadAllText(Profile & "/opera6.adr"))
        Assert.True(IO.File.Exists(Profile & "/toolbar/standard_toolbar (1).ini"))
        ' The toolbar file goes into the toolbar subfolder, but the other files go only to the
        ' profile root.
        Assert.False(IO.File.Exists(Profile & "/toolbar/opera6.adr"))
        Assert.False(IO.File.Exists(Profile & "/notes.adr"))
        Assert.Equal("Restore is Done...", f.lRSB.Text)
    End Sub

    <Fact>
    Public Sub BrowsePutsTheChosenFolderInTheBox()
        Dim chosen = Folder(Root & "/chosen")
        Dim f = Open()
        ' Preset so the folder dialog, answered with OK by Boxes, returns this path.
        f.FBD.SelectedPath = chosen
        f.TC.SelectedTab = f.tBackup
        Boxes(AddressOf f.bBBrowse.PerformClick)
        f.TC.SelectedTab = f.tRestore
        Boxes(AddressOf f.bRBrowse.PerformClick)

        Assert.Equal(chosen, f.tBDest.Text)
        Assert.Equal(chosen, f.tRSource.Text)
    End Sub

    <Fact>
    Public Sub UnCheckAllFlipsEveryBoxAndItsImage()
        Dim f = Open()
        ' Replaces the images with solid red, lime and blue at indexes 0, 1 and 2, so a box's
        ' pixel shows which index it displays: red for unticked, lime for a ticked backup box,
        ' blue for a ticked restore box.
        f.IL.Images.Clear()
        For Each colour In {Color.Red, Color.Lime, Color.Blue}
            Dim image As New Bitmap(16, 16)
            Graphics.FromImage(image).Clear(colour)
            f.IL.Images.Add(image)
        Next
        For Each side In {(Page:=f.tBackup, All:=f.bBAll, Options:=f.gBOptions, Ticked:=Color.Lime),
                          (Page:=f.tRestore, All:=f.bRAll, Options:=f.gROptions, Ticked:=Color.Blue)}
            Dim boxes = side.Options.Controls.OfType(Of CheckBox)()
            f.TC.SelectedTab = side.Page
            ' The first click clears every box even though some start ticked; the second click
            ' ticks them all.
            side.All.PerformClick()
            Assert.All(boxes, Sub(box) Assert.False(box.Checked))
            Assert.All(boxes, Sub(box) Assert.Equal(Color.Red.ToArgb(), Pixel(box.Image)))
            side.All.PerformClick()
            Assert.All(boxes, Sub(box) Assert.True(box.Checked))
            Assert.All(boxes, Sub(box) Assert.Equal(side.Ticked.ToArgb(), Pixel(box.Image)))
        Next
    End Sub

    <Fact>
    Public Sub AnEmptyBackupDestinationDisablesBackupAndRestore()
        ' An empty stored BackupPath leaves the destination box empty.
        Dim f = Open("BackupPath", "")
        Assert.False(f.bBackup.Enabled Or f.bRestore.Enabled)

        ' The asserts show both buttons follow only the destination box; the restore source has no
        ' effect on either.
        f.tRSource.Text = Root
        Assert.False(f.bBackup.Enabled Or f.bRestore.Enabled)
        f.tBDest.Text = Root
        Assert.True(f.bBackup.Enabled And f.bRestore.Enabled)
        f.tRSource.Text = ""
        Assert.True(f.bBackup.Enabled And f.bRestore.Enabled)
    End Sub

    <Fact>
    Public Sub TheProfileRadiosPutTheirPathsInTheBox()
        Dim f = Open()
        ' With no key the all-users radio is in effect, so PROGRAMFILES plus "\Opera\profile\"
        ' fills the box.
        Assert.Equal(Root & "/programs\Opera\profile\", f.tODir.Text)

        f.rCurUsr.Checked = True
        Assert.Equal(Root & "/appdata\Opera\Opera\profile\", f.tODir.Text)
        ' Typed text is overwritten once a radio is chosen.
        f.tODir.Text = Root & "\typed\"
        f.rAllUsr.Checked = True
        Assert.Equal(Root & "/programs\Opera\profile\", f.tODir.Text)
    End Sub

    <Fact>
    Public Sub TheChosenOrStoredBackgroundLandsOnThreeTabs()
        IO.Directory.CreateDirectory(Root)
        ' No image extension: Mono's file dialog then makes no thumbnails, and closing it while it
        ' makes one can deadlock.
        Dim picture = Root & "/picture"
        Using image As New Bitmap(7, 5)
            image.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Dim f = Open()
        ' Browsing stays disabled until the background box is ticked.
        Assert.False(f.bPBrowse.Enabled)
        f.cBackground.Checked = True
        Assert.True(f.tPDir.Enabled And f.bPBrowse.Enabled)
        f.TC.SelectedTab = f.tPreferences
        f.OFD.FileName = picture
        Boxes(AddressOf f.bPBrowse.PerformClick)

        Assert.Equal(picture, f.tPDir.Text)
        ' The same 7 by 5 picture becomes the background of all three tabs.
        Assert.All({f.tBackup, f.tRestore, f.tPreferences}, Sub(page) Assert.Equal(New Size(7, 5), page.BackgroundImage.Size))
        ' Disposed here because Open replaces Window, and Dispose releases only the last form.
        f.Dispose()
        ' A stored BackgroundPath alone brings the picture back on the next start.
        f = Open("BackgroundPath", picture)
        Assert.All({f.tBackup, f.tRestore, f.tPreferences}, Sub(page) Assert.Equal(New Size(7, 5), page.BackgroundImage.Size))
    End Sub

    <Fact>
    Public Sub AFileThatIsNoPictureShowsTheBackgroundBox()
        Dim text = Folder(Root, "notes.adr") & "/notes.adr"
        Dim f = Open("fBackground", "True")
        f.TC.SelectedTab = f.tPreferences
        f.OFD.FileName = text

        ' The file dialog, titled "Change Background ...", is answered first; loading a file that
        ' is not a picture then opens the "OBX - Background" box.
        Assert.Equal({"Change Background ...", "OBX - Background"}, Boxes(AddressOf f.bPBrowse.PerformClick))
    End Sub

    <Fact>
    Public Sub TopMostAndShowInTaskbarApplyAtOnce()
        Dim f = Open()
        f.cTopMost.Checked = True
        ' Turning the taskbar option off opens no box and takes effect at once.
        Assert.Empty(Boxes(Sub() f.cShowInTaskbar.Checked = False))
        Assert.True(f.TopMost)
        Assert.False(f.ShowInTaskbar)

        f.cTopMost.Checked = False
        f.cShowInTaskbar.Checked = True
        Assert.False(f.TopMost)
        Assert.True(f.ShowInTaskbar)
    End Sub

    ''' <summary>
    ''' There is no window manager under Xvfb, so xprop does its part: it marks the window hidden when it
    ''' is minimised, and drops the mark once the window is withdrawn.
    ''' </summary>
    <Fact>
    Public Sub MinimisingToTheTrayHidesTheWindowUntilTheIconIsDoubleClicked()
        Dim before = Windows()
        Dim f = Open("fSysTray", "True")
        ' Comparing with the windows listed before finds this form's X id.
        Dim id = NewWindow(before)
        Run("xprop", "-id " & id & " -f _NET_WM_STATE 32a -set _NET_WM_STATE _NET_WM_STATE_HIDDEN").WaitForExit()
        WaitFor(Function() Not f.Visible)

        Assert.False(f.Visible)
        Assert.True(f.NI.Visible)
        ' The tray icon's menu offers Exit as its first item.
        Assert.Equal("Exit", f.NI.ContextMenu.MenuItems(0).Text)
        Run("xprop", "-id " & id & " -remove _NET_WM_STATE").WaitForExit()
        Application.DoEvents()
        ' The protected OnDoubleClick raises DoubleClick as a real double-click on the tray icon
        ' would.
        GetType(NotifyIcon).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.NI, {EventArgs.Empty})
        Assert.True(f.Visible)
        Assert.False(f.NI.Visible)
    End Sub

    ''' <summary>
    ''' Calls libX11 directly, to send the close request a window manager would send.
    ''' </summary>
    Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Declare Function XInternAtom Lib "libX11.so.6" (display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    Declare Function XSendEvent Lib "libX11.so.6" (display As IntPtr, window As IntPtr, propagate As Boolean, mask As IntPtr, ByRef message As ClientMessage) As Integer
    Declare Function XCloseDisplay Lib "libX11.so.6" (display As IntPtr) As Integer

    ''' <summary>
    ''' 192 bytes is the size of the XEvent union on 64-bit X11. The fields follow
    ''' XClientMessageEvent, with Protocol as the first long of its data.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Size:=192)>
    Structure ClientMessage
        Public Type As Integer, Serial As IntPtr, SendEvent As Integer, Display As IntPtr, Window As IntPtr, MessageType As IntPtr, Format As Integer, Protocol As IntPtr
    End Structure

    ''' <summary>Runs OBX.exe in its own process and closes its window as a window manager's close button does.</summary>
    Sub StartAndClose()
        Dim before = Windows()
        Dim program = Run("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OBX.exe"))
        Dim id = NewWindow(before)
        Dim display = XOpenDisplay(IntPtr.Zero)
        ' 33 is X11's ClientMessage event type, and format 32 makes the data longs. The id from
        ' xdotool is decimal, so CLng parses it.
        Dim message As New ClientMessage With {.Type = 33, .Window = New IntPtr(CLng(id)), .Format = 32,
            .MessageType = XInternAtom(display, "WM_PROTOCOLS", False), .Protocol = XInternAtom(display, "WM_DELETE_WINDOW", False)}
        ' An event mask of zero delivers the event to the client that created the window.
        XSendEvent(display, message.Window, False, IntPtr.Zero, message)
        XCloseDisplay(display)
        ' Waits up to 20 seconds and kills a hung process so the run cannot stall; a clean close
        ' must exit with code 0.
        Dim ended = program.WaitForExit(20000)
        If Not ended Then program.Kill()
        Assert.True(ended)
        Assert.Equal(0, program.ExitCode)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheOptionsAndTheNextStartBringsThemBack()
        Store("BackupPath", Root, "RestorePath", Root & "/restore", "OperaProfile", Root & "\", "BackupContacts", "True",
              "RestoreToolbar", "True", "fTopMost", "True", "fTab", 2)
        StartAndClose()

        Using saved = Registry.CurrentUser.OpenSubKey(Key)
            Assert.Equal({Root, Root & "/restore", Root & "\", "True", "True", "True", "2"},
                         {"BackupPath", "RestorePath", "OperaProfile", "BackupContacts", "RestoreToolbar", "fTopMost", "fTab"}.Select(Function(name) saved.GetValue(name).ToString()))
            ' Names that were never stored are written with their defaults on close, including an
            ' empty BackgroundPath.
            Assert.Equal({"True", "False", "True", ""}, {"BackupBookmarks", "RestoreCookies", "fTaskBar", "BackgroundPath"}.Select(Function(name) saved.GetValue(name).ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub AStoredValueThatIsNoBooleanShowsTheBoxAndLeavesTheRestAtTheirDefaults()
        ' "maybe" cannot be read as a Boolean, so start-up opens a box titled "OBX".
        Dim titles = Boxes(Sub() Open("fTopMost", "maybe", "BackupPath", Root))

        Assert.Equal({"OBX"}, titles)
        ' Even the BackupPath stored with it is not applied; the destination box, the radios and
        ' the status stay at their initial values.
        Assert.Equal("", Window.tBDest.Text)
        Assert.True(Window.rAllUsr.Checked)
        Assert.Equal("", Window.lBSB.Text)
    End Sub
End Class
