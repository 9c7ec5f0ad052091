Imports MRPlay
Imports Hotkey = MRPlay.Module1.Hotkey

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' PostMessage queues a message for the window without waiting, so the tests can send WM_HOTKEY
    ''' (&amp;H312) with any id in wParam.
    ''' </summary>
    Private Declare Function PostMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
    ''' <summary>
    ''' Each test instance gets its own temp folder, deleted in Dispose, so list files and recorder
    ''' output never mix between tests.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly ArgsFile As String = Path.Combine(Folder, "args")
    ''' <summary>
    ''' Each row is tab-separated: script, modifier flags, modifier text, key code, and a last
    ''' field; the hotkey test shows that row one's last field becomes "-count2 -autorun -end" and
    ''' row two's adds nothing.
    ''' </summary>
    Private ReadOnly Lines As String = "a.txt" & vbTab & "6" & vbTab & "Ctrl+Shift+" & vbTab & "116" & vbTab & "-1 2 -1" & vbNewLine &
                                       "b.txt" & vbTab & "1" & vbTab & "Alt+" & vbTab & "65" & vbTab & "0 1 0" & vbNewLine
    Private ReadOnly Settings As Global.MRPlay.My.MySettings = Global.MRPlay.My.MySettings.Default
    Private Main As Form1

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Form1 reads and writes its list through this shared path, so it must be set before any
        ' Form1 is created.
        Form1.DefaultListFile = Path.Combine(Folder, "SList.list")
        File.WriteAllText(Form1.DefaultListFile, Lines)
        Dim recorder As String = Path.Combine(Folder, "recorder.sh")
        ' The recorder setting points at this shell script, which writes its arguments
        ' space-joined on one line, ending in a newline, to ArgsFile.
        File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & ArgsFile & """" & vbLf)
        Process.Start("chmod", "+x " & recorder).WaitForExit()
        Settings.MRPDes = recorder
        ' With First already True, Form1 keeps the recorder path above; only the first test clears
        ' it to see the defaults applied.
        Settings.First = True
    End Sub

    Private Sub Start()
        Main = New Form1()
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Some tests close the form themselves, so only a form that is still open is closed here,
        ' before its folder is deleted.
        If Not Main.IsDisposed Then Main.Close()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>True when some window holds the hotkey, as RegisterHotKey then refuses it.</summary>
    Private Function Taken(ByVal fmod As Integer, ByVal key As Keys) As Boolean
        ' A zero handle ties the probe to this thread; if registering succeeds, no one held the
        ' combination, so it is released at once.
        If Hotkey.RegisterHotKey(IntPtr.Zero, 99, fmod, key) <> 0 Then
            Hotkey.UnregisterHotKey(IntPtr.Zero, 99)
            Return False
        End If
        Return True
    End Function

    Private Function Shortcuts() As String()
        Return Main.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    Private Function Press(ByVal id As Integer) As String
        ' Deleting first makes sure the text read afterwards comes from this press, and waiting
        ' for the newline means the script has finished writing.
        File.Delete(ArgsFile)
        PostMessage(Main.Handle, &H312, New IntPtr(id), IntPtr.Zero)
        Assert.True(Until(Function() File.Exists(ArgsFile) AndAlso File.ReadAllText(ArgsFile).EndsWith(vbLf)))
        Return File.ReadAllText(ArgsFile).TrimEnd()
    End Function

    <Fact>
    Public Sub FirstStartSetsDefaultsThenLoadsRegistersAndSavesTheList()
        Settings.First = False
        Start()
        Assert.True(Settings.First)
        Assert.True(Settings.Tray)
        Assert.EndsWith(".exe", Settings.MRPDes)
        Assert.True(Directory.Exists(Form1.AppDirectory))
        Assert.Equal({"Ctrl+Shift+F5", "Alt+A"}, Shortcuts())
        Assert.True(Taken(6, Keys.F5))
        Assert.True(Taken(1, Keys.A))
        ' Ctrl+Shift+Enter is held as well, although no list row names it.
        Assert.True(Taken(6, Keys.Enter))

        Main.Close()
        ' Closing writes the list back byte for byte and releases the hotkeys.
        Assert.Equal(Lines, File.ReadAllText(Form1.DefaultListFile))
        Assert.False(Taken(6, Keys.F5))
    End Sub

    <Fact>
    Public Sub AHotkeyRunsTheRecorderAndRemovingRenumbersTheRest()
        Start()
        ' Hotkey ids follow the list order, starting at 1.
        Assert.Equal("a.txt -count2 -autorun -end", Press(1))
        Assert.Equal("b.txt", Press(2))

        Main.ListView1.Items(0).Selected = True
        ' Removing row one releases its hotkey and renumbers the remaining row to id 1.
        Main.Button2.PerformClick()
        Assert.Equal({"Alt+A"}, Shortcuts())
        Assert.False(Taken(6, Keys.F5))
        Assert.Equal("b.txt", Press(1))

        Main.ListView1.Items(0).Selected = True
        Main.Button2.PerformClick()
        ' With the last row removed, closing deletes the list file rather than writing an empty
        ' one.
        Main.Close()
        Assert.False(File.Exists(Form1.DefaultListFile))
    End Sub

    <Fact>
    Public Sub AddRefusesAnEmptyScriptThenListsAndRegistersTheShortcut()
        Start()
        Dim refused As String = Nothing
        ' The handler is queued before the click because the click blocks inside ShowDialog until
        ' the dialog closes.
        OnNext(Sub(dialog)
                   Dim add As AddShortcut = CType(dialog, AddShortcut)
                   OnNext(Sub(box)
                              refused = box.Text
                              box.Close()
                          End Sub)
                   ' An OK with no script raises the "Error!" box, which the inner handler records
                   ' and closes.
                   add.OK_Button.PerformClick()
                   add.SLocation.Text = "c.txt"
                   add.key = Keys.F6
                   add.Ctrl.Checked = True
                   ' Ctrl and Alt give flags 3, and as the third row the shortcut gets id 3.
                   add.Alt.Checked = True
                   add.OK_Button.PerformClick()
               End Sub)
        Main.Button1.PerformClick()
        Assert.Equal("Error!", refused)
        Assert.Equal({"Ctrl+Shift+F5", "Alt+A", "Ctrl+Alt+F6"}, Shortcuts())
        Assert.True(Taken(3, Keys.F6))
        Assert.Equal("c.txt", Press(3))
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndLoadWithWindowsWritesTheRunValue()
        Dim run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        ' The test writes the real user Run key, so the old value is kept and restored at the end.
        Dim before As Object = run.GetValue("MRPlay")
        Start()
        OnNext(Sub(dialog)
                   Dim s As MRPlay.Settings = CType(dialog, MRPlay.Settings)
                   Assert.Equal(Settings.MRPDes, s.TextBox1.Text)
                   s.TextBox1.Text = "/opt/recorder.exe"
                   s.LoadW.Checked = True
                   s.OK_Button.PerformClick()
               End Sub)
        Main.Button3.PerformClick()
        Assert.Equal("/opt/recorder.exe", Settings.MRPDes)
        Assert.True(Settings.LoadW)
        ' Opened anew: under mono an older handle misses what a handle that was closed since wrote.
        run = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        Assert.Equal(Application.ExecutablePath & " -minimize", run.GetValue("MRPlay"))

        Settings.LoadW = False
        If before Is Nothing Then run.DeleteValue("MRPlay") Else run.SetValue("MRPlay", before)
    End Sub

    <Fact>
    Public Sub TheShowKeyShowsTheHiddenWindowAndTheTrayMenuDisablesTheHotkeys()
        Start()
        Main.Hide()
        ' Id 0 is the show key: it brings back the hidden window.
        PostMessage(Main.Handle, &H312, IntPtr.Zero, IntPtr.Zero)
        Assert.True(Until(Function() Main.Visible))

        ' The tray item toggles: disabling releases the hotkeys and relabels the item, and a
        ' second click registers them again.
        Main.DisableMRPlayToolStripMenuItem.PerformClick()
        Assert.Equal("Enable MRPlay", Main.DisableMRPlayToolStripMenuItem.Text)
        Assert.False(Taken(6, Keys.F5))
        Main.DisableMRPlayToolStripMenuItem.PerformClick()
        Assert.True(Taken(6, Keys.F5))
    End Sub

End Class
