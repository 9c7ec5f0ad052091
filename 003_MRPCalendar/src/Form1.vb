''' <summary>
''' Keeps a schedule of scripts to run at set times in a list view, saved as a tab-separated file
''' when the form closes and loaded when it loads. A timer checks the rows and hands each due script
''' to the recorder set in My.Settings.Des, appending a log line when logging is on. The shared
''' paths must be set before the form loads, because Load creates the folder and reads the schedule;
''' the settings dialog updates the recorder path, the start, tray and log options, and the icon at
''' once.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' logfile and ScheduleFile are computed once from AppDirectory, so changing AppDirectory later
    ''' doesn't move them.
    ''' </summary>
    Public Shared AppDirectory As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "MRPCalendar")
    Public Shared logfile As String = IO.Path.Combine(AppDirectory, "MRPCalendar.log")
    Public Shared ScheduleFile As String = IO.Path.Combine(AppDirectory, "Schedule.list")

    ''' <summary>
    ''' Each entry is a list row: its due time as DateFormat, and the script.
    ''' </summary>
    Private Const DateFormat As String = "yyyy-MM-dd HH:mm"

    Private Sub AddEntry(ByVal due As String, ByVal script As String)
        ' The row text is the due time and subitem 1 is the script; SaveList and Timer1_Tick rely
        ' on this order.
        ListView1.Items.Add(due).SubItems.Add(script)
    End Sub

    Private Sub SaveList(ByVal where As String)
        ' It stays Nothing when there are no rows, so an empty schedule deletes the file instead
        ' of writing an empty one.
        Dim SettingsString As String = Nothing
        For Each i As ListViewItem In ListView1.Items
            ' Each line holds the due time and the script, separated by a tab.
            SettingsString &= i.Text & vbTab & i.SubItems(1).Text & vbNewLine
        Next
        Try
            If SettingsString <> Nothing Then IO.File.WriteAllText(where, SettingsString) Else IO.File.Delete(where)
        Catch ex As Exception
            MsgBox("An error occured while trying to save your schedule: " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Error!")
        End Try
    End Sub

    Private Sub LoadList(ByVal where As String)
        If (Not IO.File.Exists(where)) Then Exit Sub
        Try
            For Each entry As String In IO.File.ReadAllLines(where)
                ' A line without a tab makes line(1) throw, which stops loading but keeps the rows
                ' already added.
                Dim line As String() = Split(entry, vbTab)
                AddEntry(line(0), line(1))
            Next
        Catch ex As Exception
            MsgBox("An error occured while trying to load your schedule: " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Error!")
        End Try
    End Sub

    ''' <summary>
    ''' Runs every entry that has fallen due; each leaves the list before it runs.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The rows are copied into an array so that removing items doesn't disturb the loop.
        For Each i As ListViewItem In ListView1.Items.Cast(Of ListViewItem).ToArray()
            ' Date.Parse reads back the minute-precision text, so an entry becomes due once the
            ' clock reaches its minute, on the first tick after.
            If Date.Parse(i.Text) <= Now Then
                ' The row goes before the script runs, so a later tick can't run it again even if
                ' running fails.
                i.Remove()
                RunScript(i.SubItems(1).Text)
            End If
        Next
    End Sub

    Private Sub RunScript(ByVal script As String)
        Try
            ' The script is quoted so that a path with spaces reaches the recorder as one
            ' argument, followed by -autorun.
            Shell(My.Settings.Des & " """ & script & """ -autorun", AppWinStyle.NormalFocus)
            ' A run is logged only after Shell returns without an error.
            If My.Settings.CLog = True Then IO.File.AppendAllText(logfile, Now & " - Ran """ & script & """" & vbNewLine)
        Catch ex As Exception
            MsgBox("An error occured while trying to open your script: " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Error!")
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The schedule and the log live in this folder.
        If IO.Directory.Exists(AppDirectory) = False Then
            IO.Directory.CreateDirectory(AppDirectory)
        End If
        ' The picker starts one minute ahead.
        DateTimePicker1.Value = Now.AddMinutes(1)
        TrayIcon()
        LoadList(ScheduleFile)
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveList(ScheduleFile)
        NotifyIcon1.Visible = False
    End Sub

    Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        For Each Arg As String In My.Application.CommandLineArgs
            ' Started with -minimize, the form hides once shown; double-clicking the tray icon
            ' brings it back when the icon is visible.
            If Arg = "-minimize" Then Me.Hide()
        Next
    End Sub

    Private Sub TrayIcon()
        ' Tray is the "Hide Tray Icon" setting.
        NotifyIcon1.Visible = Not My.Settings.Tray
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        ' Also restores the window if it was minimized.
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim File As New OpenFileDialog
        File.FileName = TextBox1.Text
        If File.ShowDialog = Windows.Forms.DialogResult.OK Then TextBox1.Text = File.FileName
        File = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The due time is stored as DateFormat text, so the saved file and Date.Parse agree, at
        ' minute precision.
        AddEntry(DateTimePicker1.Value.ToString(DateFormat), TextBox1.Text)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        For Each i As ListViewItem In ListView1.SelectedItems.Cast(Of ListViewItem).ToArray()
            i.Remove()
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Settings change only on OK, and the tray icon follows the new Tray value at once.
        If Dialog2.ShowDialog = DialogResult.OK Then
            My.Settings.Des = Dialog2.TextBox1.Text
            My.Settings.LoadW = Dialog2.LoadW.Checked
            My.Settings.Tray = Dialog2.HTray.Checked
            My.Settings.CLog = Dialog2.CLog.Checked
            My.Settings.Save()
            TrayIcon()
        End If
    End Sub
End Class
