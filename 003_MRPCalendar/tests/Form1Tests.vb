Imports MRPCalendar

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance has its own temp folder, deleted in Dispose.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly ArgsFile As String = Path.Combine(Folder, "args")
    Private ReadOnly Recorder As String = Path.Combine(Folder, "recorder.sh")
    Private ReadOnly Settings As Global.MRPCalendar.My.MySettings = Global.MRPCalendar.My.MySettings.Default
    Private Main As Form1

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Log and schedule are redirected before Start, because Load reads the schedule.
        Form1.logfile = Path.Combine(Folder, "MRPCalendar.log")
        Form1.ScheduleFile = Path.Combine(Folder, "Schedule.list")
        ' printf puts each argument on its own line, so the tests can see that a quoted script
        ' path arrived as a single argument.
        File.WriteAllText(Recorder, "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > """ & ArgsFile & """" & vbLf)
        Process.Start("chmod", "+x " & Recorder).WaitForExit()
        Settings.Des = Recorder
        Settings.CLog = True
        ' Tray False keeps the tray icon visible; the settings test checks that it turns off.
        Settings.Tray = False
        Start()
    End Sub

    Private Sub Start()
        Main = New Form1()
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Main.IsDisposed Then Main.Close()
        Directory.Delete(Folder, True)
    End Sub

    Private Sub Schedule(ByVal script As String, ByVal due As Date)
        Main.DateTimePicker1.Value = due
        Main.TextBox1.Text = script
        Main.Button2.PerformClick()
    End Sub

    Private Function Log() As String
        Return If(File.Exists(Form1.logfile), File.ReadAllText(Form1.logfile), "")
    End Function

    <Fact>
    Public Sub ADueEntryRunsTheRecorderAndIsLoggedOnlyWithCreateALogFile()
        ' Due a minute ago, so the next timer tick runs it.
        Schedule("a b.txt", Now.AddMinutes(-1))
        ' The "-autorun" line comes last, so once it appears the whole argument list has been
        ' written.
        Assert.True(Until(Function() File.Exists(ArgsFile) AndAlso File.ReadAllText(ArgsFile).EndsWith("-autorun" & vbLf)))
        Assert.Equal("a b.txt" & vbLf & "-autorun" & vbLf, File.ReadAllText(ArgsFile))
        Assert.Equal(0, Main.ListView1.Items.Count)
        Assert.Contains("""a b.txt""", Log())

        ' CLog is read on each run, so the change applies to the next entry.
        Settings.CLog = False
        File.Delete(ArgsFile)
        Schedule("c.txt", Now.AddMinutes(-1))
        Assert.True(Until(Function() File.Exists(ArgsFile) AndAlso File.ReadAllText(ArgsFile).EndsWith("-autorun" & vbLf)))
        Assert.DoesNotContain("c.txt", Log())
    End Sub

    <Fact>
    Public Sub TheScheduleIsSavedOnClosingAndLoadedAtStart()
        ' Both rows are due an hour ahead, so the timer leaves them alone.
        Dim due As Date = Now.AddHours(1)
        Schedule("a.txt", due)
        Schedule("b.txt", due)
        Main.ListView1.Items(0).Selected = True
        ' This removes a.txt, so the close saves only b.txt, which the new form loads.
        Main.Button4.PerformClick()
        Main.Close()
        Start()
        Dim row As ListViewItem = Assert.Single(Main.ListView1.Items.Cast(Of ListViewItem))
        Assert.Equal(due.ToString("yyyy-MM-dd HH:mm"), row.Text)
        Assert.Equal("b.txt", row.SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub SettingsOkRefusesAMissingRecorderThenSavesTheDialog()
        Dim refused As New List(Of String)
        Dim stayedOpen As Boolean
        ' Each nested handler catches one message box, the first after LogfileBtn and the second
        ' after OK with a recorder path that doesn't exist; each is queued just before the click
        ' that shows its box.
        OnNext(Sub(dialog)
                   Dim d As Dialog2 = CType(dialog, Dialog2)
                   OnNext(Sub(box)
                              refused.Add(box.Text)
                              box.Close()
                          End Sub)
                   d.LogfileBtn.PerformClick()
                   OnNext(Sub(box)
                              refused.Add(box.Text)
                              box.Close()
                          End Sub)
                   d.TextBox1.Text = Path.Combine(Folder, "missing.exe")
                   d.OK_Button.PerformClick()
                   ' A refused OK must leave the dialog open.
                   stayedOpen = d.Visible
                   d.TextBox1.Text = Recorder
                   d.HTray.Checked = True
                   d.OK_Button.PerformClick()
               End Sub)
        ' Both are cleared first, so the saved values must come from the dialog.
        Settings.Des = ""
        Settings.CLog = False
        Main.Button3.PerformClick()
        Assert.Equal({"Error!", "Error!"}, refused)
        Assert.True(stayedOpen)
        Assert.Equal(Recorder, Settings.Des)
        Assert.True(Settings.Tray)
        Assert.False(Settings.CLog)
        ' HTray is saved as Tray, so the icon is hidden right after OK.
        Assert.False(Main.NotifyIcon1.Visible)
    End Sub

End Class
