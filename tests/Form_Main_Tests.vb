''' <summary>
''' Drives the program's own forms as a user does: fields set, buttons clicked, results read.
''' Hosts: 127.0.0.1, localhost and names under .invalid only.
''' </summary>
Public Class Form_Main_Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own form and
    ''' its own temporary folder, and Dispose removes both afterwards.
    ''' </summary>
    Private ReadOnly G_Form As New Global.DalleZo.Form_Main()
    ''' <summary>
    ''' The "N" format gives 32 hex digits with no dashes, so the folder name is unique across runs
    ''' and needs no escaping.
    ''' </summary>
    Private ReadOnly G_Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "DalleZo_Tests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' The folder is created before the form is shown, so a test can point the save dialog or a
        ' log path at it straight away.
        IO.Directory.CreateDirectory(G_Folder)
        G_Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        G_Form.Dispose()
        IO.Directory.Delete(G_Folder, True)
    End Sub

    Private Function Result_Lines() As String()
        ' Dropping CR first lets CRLF and LF endings both split on LF alone, and
        ' RemoveEmptyEntries drops the blank piece after a final newline: "a" & vbCrLf & "b" &
        ' vbCrLf gives {"a", "b"}, and an empty box gives no lines.
        Return G_Form.RichTextBox_Result.Text.Replace(vbCr, "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>Lets the form's timer and messages run until P_Done or the time is up.</summary>
    Private Shared Function Wait_For(ByVal P_Done As Func(Of Boolean), ByVal P_Seconds As Integer) As Boolean
        Dim V_Until As DateTime = Now.AddSeconds(P_Seconds)
        Do Until P_Done() OrElse Now > V_Until
            ' DoEvents pumps this thread's message queue, so the form's timer ticks and its
            ' handlers run here; the 50 ms sleep keeps the loop from spinning.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' The condition is checked again rather than trusting why the loop ended, so one that
        ' turns true right at the deadline still counts.
        Return P_Done()
    End Function

    ''' <summary>
    ''' A modal dialog holds the test's thread, so this answers it from a timer: once P_Done says so
    ''' (or after 60 seconds), P_Answer runs.
    ''' </summary>
    Private Shared Sub Answer_Dialog(ByVal P_Done As Func(Of Boolean), ByVal P_Answer As Action)
        Dim V_Timer As New Timer() With {.Interval = 200}
        Dim V_Until As DateTime = Now.AddSeconds(60)
        AddHandler V_Timer.Tick, Sub()
                                     ' The timer stops before P_Answer runs, so a slow answer is
                                     ' not entered twice by a later tick; after 60 seconds
                                     ' P_Answer runs even when P_Done is still false.
                                     If P_Done() OrElse Now > V_Until Then
                                         V_Timer.Stop()
                                         P_Answer()
                                     End If
                                 End Sub
        ' The timer must start before the click that opens the modal dialog, because that click
        ' returns only once the dialog is closed.
        V_Timer.Start()
    End Sub

    Private Shared Function Open_Dialog(ByVal P_Title As String) As Form
        ' The caption must match exactly; Nothing comes back when no open form has it.
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(V_Form) V_Form.Text = P_Title)
    End Function

    <Fact>
    Public Sub Single_Ping_Shows_The_Reply_Or_The_Invalid_Host()
        G_Form.TextBox_HostOrIP.Text = "127.0.0.1"
        G_Form.Button_StartStop.PerformClick()
        G_Form.TextBox_HostOrIP.Text = "nohost.invalid"
        G_Form.Button_StartStop.PerformClick()

        ' Lines are read right after the clicks, so in single mode each click must finish its ping
        ' before it returns.
        Dim V_Lines() As String = Result_Lines()
        Assert.Equal(2, V_Lines.Length)
        Assert.Matches("^\S.*\ttrying 127\.0\.0\.1 \.\.\.\treply from 127\.0\.0\.1 \(\d+ ms\)$", V_Lines(0))
        Assert.EndsWith(vbTab & "trying nohost.invalid ..." & vbTab & "failed (invalid host)", V_Lines(1))
    End Sub

    <Fact>
    Public Sub Continuous_Ping_Logs_Every_Line_And_The_Statistics()
        G_Form.CheckBox_Continuously.Checked = True
        G_Form.NumericUpDown_RepeatEvery.Value = 1
        G_Form.SaveFileDialog_Form_Main.InitialDirectory = G_Folder
        Answer_Dialog(Function() Open_Dialog("Create log-file (or append to it)") IsNot Nothing,
                      Sub() Open_Dialog("Create log-file (or append to it)").AcceptButton.PerformClick())
        ' The answer is queued first because the save dialog blocks this call until its accept
        ' button is clicked.
        G_Form.Button_File.PerformClick()
        Assert.Matches("DalleZo_\d{8}_\d{4}\.log$", G_Form.TextBox_File.Text)

        G_Form.Button_StartStop.PerformClick()
        Assert.Equal("Stop ping", G_Form.Button_StartStop.Text)
        Assert.False(G_Form.TextBox_HostOrIP.Enabled)
        Assert.False(G_Form.CheckBox_Continuously.Enabled)
        Assert.True(G_Form.RichTextBox_Result.Enabled)
        Assert.True(Wait_For(Function() Result_Lines().Length >= 2, 15))
        G_Form.Button_StartStop.PerformClick()

        Dim V_Lines() As String = Result_Lines()
        Assert.Equal("Start ping", G_Form.Button_StartStop.Text)
        Assert.True(G_Form.TextBox_HostOrIP.Enabled)
        ' Every line except the last two must be a ping reply, since the last two hold the
        ' statistics.
        Assert.All(V_Lines.Take(V_Lines.Length - 2), Sub(V_Line) Assert.Contains("trying 127.0.0.1 ..." & vbTab & "reply from 127.0.0.1", V_Line))
        ' With 5 lines in all, 3 pings were sent, so the line must end "received: 3 / sent : 3"
        ' followed by 100 percent.
        Dim V_Sent As String = Format(V_Lines.Length - 2, "0")
        Assert.EndsWith(vbTab & "received: " & V_Sent & " / sent : " & V_Sent & vbTab & "percent received: 100", V_Lines(V_Lines.Length - 2))
        Assert.Matches("\tmin\.: \d+ ms / max\.: \d+ ms\taverage: \d+ ms$", V_Lines(V_Lines.Length - 1))
        ' The log file must hold the very same lines as the box, in the same order.
        Assert.Equal(V_Lines, IO.File.ReadAllLines(G_Form.TextBox_File.Text))
    End Sub

    <Fact>
    Public Sub Log_Write_Error_Shows_In_Label_Errors_And_The_Run_Goes_On()
        G_Form.CheckBox_Continuously.Checked = True
        G_Form.NumericUpDown_RepeatEvery.Value = 1
        ' The "missing" subfolder is never created, so every write to this path fails.
        G_Form.TextBox_File.Text = IO.Path.Combine(G_Folder, "missing", "DalleZo.log")
        G_Form.Button_StartStop.PerformClick()
        Assert.True(Wait_For(Function() Result_Lines().Length >= 2, 15))
        Assert.StartsWith("Error #", G_Form.Label_Errors.Text)
        G_Form.Button_StartStop.PerformClick()
        Dim V_Lines() As String = Result_Lines()
        ' A statistics line after Stop shows the run kept going despite the failed writes.
        Assert.Contains("received: ", V_Lines(V_Lines.Length - 2))
    End Sub

    <Fact>
    Public Sub Lookup_Lists_The_Addresses_Or_Fails()
        G_Form.TextBox_HostOrIP.Text = "localhost"
        G_Form.Button_Lookup.PerformClick()
        ' The surrounding spaces must be trimmed, as the expected line shows the bare name.
        G_Form.TextBox_HostOrIP.Text = " nohost.invalid "
        G_Form.Button_Lookup.PerformClick()

        Dim V_Lines() As String = Result_Lines()
        Assert.Matches("\tLookup localhost:\t(.+, )?127\.0\.0\.1(, |$)", V_Lines(0))
        Assert.EndsWith(vbTab & "Lookup nohost.invalid:" & vbTab & "failed (host not found or invalid)", V_Lines(1))
    End Sub

    <Fact>
    Public Sub Trace_Reaches_The_Host_And_Runs_Again_After_Close()
        ' Both runs use this one default instance, so the second run checks that the dialog opens
        ' again after Close.
        Dim V_Dialog As Global.DalleZo.Form_Traceroute = Global.DalleZo.My.MyProject.Forms.Form_Traceroute
        Dim V_Texts As New List(Of String)
        For Each V_Host As String In {"127.0.0.1", "nohost.invalid"}
            G_Form.TextBox_HostOrIP.Text = V_Host
            ' "Host " is found in both "Host reached" and "Host unreachable", so the answer comes
            ' once either outcome is written.
            Answer_Dialog(Function() V_Dialog.RichTextBox_Trace_Results.Text.Contains("Host "),
                          Sub()
                              V_Texts.Add(V_Dialog.RichTextBox_Trace_Results.Text)
                              V_Dialog.Button_Close.PerformClick()
                          End Sub)
            G_Form.Button_Traceroute.PerformClick()
        Next

        Assert.False(V_Dialog.Visible)
        Assert.StartsWith("TRACEROUTE:" & vbTab & "127.0.0.1 ...", V_Texts(0))
        Assert.Matches("Host reached:\t127\.0\.0\.1, replied in \d+ ms", V_Texts(0))
        Assert.StartsWith("TRACEROUTE:" & vbTab & "nohost.invalid ...", V_Texts(1))
        Assert.Contains("Host unreachable", V_Texts(1))
        Assert.DoesNotContain("Host reached", V_Texts(1))
    End Sub

    <Fact>
    Public Sub History_Keeps_The_Last_100_Lines_And_Clear_Empties_It()
        For Each V_Host As String In {"first.invalid", "second.invalid"}
            G_Form.TextBox_HostOrIP.Text = V_Host
            G_Form.Button_Lookup.PerformClick()
        Next
        G_Form.TextBox_HostOrIP.Text = "127.0.0.1"
        ' 2 lookups plus 99 pings make 101 lines; with a cap of 100 the oldest line,
        ' first.invalid, must be dropped.
        For V_Ping As Integer = 1 To 99
            G_Form.Button_StartStop.PerformClick()
        Next

        Dim V_Lines() As String = Result_Lines()
        Assert.Equal(100, V_Lines.Length)
        Assert.Contains("Lookup second.invalid:", V_Lines(0))
        Assert.DoesNotContain("first.invalid", G_Form.RichTextBox_Result.Text)

        G_Form.Button_ClearResults.PerformClick()
        Assert.Equal("", G_Form.RichTextBox_Result.Text)
        G_Form.Button_StartStop.PerformClick()
        ' After Clear, a single ping leaves exactly one line, so no old lines come back.
        Assert.Single(Result_Lines())
    End Sub

    ''' <summary>
    ''' Only the bounds branch: under Mono a maximized window still reports WindowState Normal,
    ''' so the maximized-flag branch can't be reached here.
    ''' </summary>
    <Fact>
    Public Sub Closing_Saves_The_Bounds_And_A_New_Window_Restores_Them()
        Dim V_Bounds As New Drawing.Rectangle(40, 50, 650, 420)
        G_Form.Bounds = V_Bounds
        ' Settings are reset before Close, so any restored bounds can only come from this close.
        Global.DalleZo.My.MySettings.Default.Reset()
        G_Form.Close()
        Using V_Restored As New Global.DalleZo.Form_Main()
            V_Restored.Show()
            ' Showing the new window must apply the bounds saved by the closed one.
            Assert.Equal(V_Bounds, V_Restored.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub Info_Shows_The_Information_Box()
        Dim V_Shown As Boolean = False
        Answer_Dialog(Function() Open_Dialog("DalleZo - Information") IsNot Nothing,
                      Sub()
                          Dim V_Box As Form = Open_Dialog("DalleZo - Information")
                          ' V_Shown is set inside the timer, while the help click is still
                          ' blocked, and it is read only after that click returns.
                          V_Shown = V_Box IsNot Nothing
                          V_Box?.Close()
                      End Sub)
        G_Form.Button_Help.PerformClick()
        Assert.True(V_Shown)
    End Sub

End Class
