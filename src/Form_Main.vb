''' <summary>
''' Runs a ping tool form that either sends one ping per Start click or, with the continuous box
''' checked, runs a timer-driven series whose counters are reset on start and summarized on stop.
''' Ping_Target sends one echo and updates the shared series counters: sent, received, min, max and
''' summed round-trip time. Every result line, lookups included, passes through Process_Result,
''' which keeps a rolling history of the last 100 lines, redraws the text box and appends to the
''' chosen log file during a series. Set_Form_State_Main locks controls while a series runs, and
''' window bounds are restored on load and saved on closing through the application settings.
''' </summary>
Public Class Form_Main
    ''' <summary>
    ''' Highest index of the history array, so the history holds G_Line_History_Max + 1 lines, which
    ''' is 100; the caption set on load uses the same sum.
    ''' </summary>
    Const G_Line_History_Max As Integer = 99
    Const G_Solution_Name As String = "DalleZo"
    Const G_GoodResult As String = "reply from "

    ''' <summary>
    ''' Index 0 holds the oldest line and the last index the newest, and Process_Result shifts every
    ''' entry down by one for each new line.
    ''' </summary>
    Dim G_Line_History(G_Line_History_Max) As String
    ''' <summary>
    ''' True while a continuous series runs; the timer tick reads it to decide whether to ping, and
    ''' Process_Result reads it to decide whether to write the log file.
    ''' </summary>
    Dim G_Contiuously As Boolean

    ''' <summary>
    ''' Statistics of the current series, reset when it starts; G_MinEcho and G_MaxEcho stay at -1
    ''' until the first successful reply, which Ping_Target treats as meaning no sample yet.
    ''' </summary>
    Dim G_SentPings As Long
    Dim G_ReceivedEchos As Long
    Dim G_MaxEcho As Long
    Dim G_MinEcho As Long
    Dim G_AllEchoes As ULong

    ''' <summary>
    ''' Time of the last timed ping, which the timer compares with the repeat interval.
    ''' </summary>
    Dim G_Last_Action As DateTime

    Private Sub Button_StartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StartStop.Click
        Label_Errors.Text = ""

        ' In continuous mode the button toggles a series: a click while one runs prints the
        ' summary and stops it, otherwise the counters are reset and the timer starts doing the
        ' pinging.
        If CheckBox_Continuously.Checked Then
            If G_Contiuously Then
                Dim V_Add As String = Format(Now, "G") & vbTab
                ' A sent count above zero guards the percentage division; for example, 9 received
                ' of 10 sent prints 90.
                If G_SentPings > 0 Then
                    Me.Process_Result(V_Add & "received: " & Format(G_ReceivedEchos, "0") & " / sent : " & Format(G_SentPings, "0") & vbTab & "percent received: " & Format(G_ReceivedEchos / G_SentPings * 100, "0"), False)
                    ' A min above -1 proves at least one reply arrived, so the average cannot
                    ' divide by zero; replies of 10, 20 and 33 ms sum to 63 and average 21.
                    If G_MinEcho > -1 Then
                        Me.Process_Result(V_Add & "min.: " & Format(G_MinEcho, "0") & " ms / max.: " & Format(G_MaxEcho, "0") & " ms" & vbTab & "average: " & Format(G_AllEchoes / G_ReceivedEchos, "0") & " ms", False)
                    End If
                End If
                G_Contiuously = False
                Me.Set_Form_State_Main(False)
            Else
                G_Contiuously = True
                G_SentPings = 0
                G_ReceivedEchos = 0
                G_MinEcho = -1
                G_MaxEcho = -1
                G_AllEchoes = 0
                Me.Set_Form_State_Main(True)
            End If
        Else
            ' Without continuous mode one ping is sent at once and shown with a time prefix; the
            ' counters still change, but no summary appears and no file is written because
            ' G_Contiuously is False.
            Me.Process_Result("trying " & TextBox_HostOrIP.Text & " ..." & vbTab & Me.Ping_Target(TextBox_HostOrIP.Text, Val(NumericUpDown_Timeout.Value), Val(NumericUpDown_TTL.Value)), True)
        End If ' (CheckBox_Continuously.Checked)
    End Sub

    Private Sub Form_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' When maximized, only the flag is saved, so the last normal bounds are kept for
        ' restoring; when minimized, nothing is saved, so the last saved state is kept.
        If Me.WindowState = FormWindowState.Maximized Then
            My.Settings.Form_Main_Maximized = True
        ElseIf Me.WindowState = FormWindowState.Normal Then
            My.Settings.Form_Main_Maximized = False
            My.Settings.Form_Main_Height = Me.Height
            My.Settings.Form_Main_Width = Me.Width
            My.Settings.Form_Main_Top = Me.Top
            My.Settings.Form_Main_Left = Me.Left
        End If
        ' Saved in every window state, so a minimized close still writes back the values already
        ' held.
        My.Settings.Save()
    End Sub

    Private Sub Form_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every slot must hold an empty string before Process_Result starts concatenating them.
        Me.Clear_All_Results()
        Me.Label_Result.Text = "Last " & Format(G_Line_History_Max + 1, "0") & " results:"
        Me.Text = G_Solution_Name & " - " & "Freeware (Version " & My.Application.Info.Version.ToString & ")"

        ' The bounds are applied before the maximized flag, so they become the size the window
        ' restores to.
        Me.Top = My.Settings.Form_Main_Top
        Me.Left = My.Settings.Form_Main_Left
        Me.Width = My.Settings.Form_Main_Width
        Me.Height = My.Settings.Form_Main_Height
        If My.Settings.Form_Main_Maximized Then Me.WindowState = FormWindowState.Maximized

        ' A window saved beyond the screen bounds is pulled back to the edge; only the top-left
        ' corner is checked.
        If Me.Top > My.Computer.Screen.Bounds.Bottom Or Me.Top < 0 Then
            Me.Top = 0
        End If
        If Me.Left > My.Computer.Screen.Bounds.Right Or Me.Left < 0 Then
            Me.Left = 0
        End If

        G_Contiuously = False
        G_Last_Action = Now

    End Sub

    ''' <summary>
    ''' Adds one line to the history and the display; P_TimePrefix puts the current date, time and a
    ''' tab in front of it.
    ''' </summary>
    Private Sub Process_Result(ByVal P_Result As String, Optional ByVal P_TimePrefix As Boolean = False)
        On Error GoTo ERROR_Process_Result

        Dim V_Add As Integer
        Dim V_Lines As String = ""

        ' One pass drops the oldest entry at index 0 and builds the display text from the old
        ' entries 1 to max, skipping blank slots so that a partly filled history shows no empty
        ' lines.
        For V_Add = 1 To G_Line_History_Max
            G_Line_History(V_Add - 1) = G_Line_History(V_Add)
            If Len(Trim(G_Line_History(V_Add))) > 0 Then
                V_Lines = V_Lines & G_Line_History(V_Add) & vbNewLine
            End If
        Next

        If P_TimePrefix Then P_Result = Format(Now, "G") & vbTab & P_Result
        G_Line_History(G_Line_History_Max) = P_Result
        V_Lines = V_Lines & P_Result

        RichTextBox_Result.Text = V_Lines
        ' Moving the caret to the end and scrolling keeps the newest line in view, and Refresh
        ' repaints right away.
        RichTextBox_Result.Select(RichTextBox_Result.TextLength, 0)
        RichTextBox_Result.ScrollToCaret()
        Me.Refresh()
        ' Only lines produced during a series are logged, and each one is appended with
        ' WriteAllText's append flag.
        If G_Contiuously And (Trim(TextBox_File.Text) <> "") Then
            My.Computer.FileSystem.WriteAllText(TextBox_File.Text, P_Result & vbNewLine, True)
        End If
        Exit Sub

' Any failure, such as a log path that cannot be written, is shown in Label_Errors instead of
' being raised; the next Start click clears that label.
ERROR_Process_Result:
        Label_Errors.Text = "Error #" & Format(Err.Number, "0") & ": " & Err.Description
        Err.Clear()

    End Sub

    Private Sub CheckBox_Continuously_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Continuously.CheckedChanged
        Dim V_Control As Windows.Forms.Control

        For Each V_Control In Me.Controls
            If V_Control.Tag = "Continuously_enable" Then
                If Me.CheckBox_Continuously.CheckState = CheckState.Checked Then
                    V_Control.Enabled = True
                Else
                    V_Control.Enabled = False
                End If
            End If
        Next
    End Sub

    Private Sub Button_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_File.Click
        ' A default log name built from the date and time down to the minute is offered only while
        ' no file has been chosen.
        If Len(Trim(TextBox_File.Text)) = 0 Then SaveFileDialog_Form_Main.FileName = "DalleZo_" & Format(Now, "yyyyMMdd_HHmm") & ".log"
        If SaveFileDialog_Form_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox_File.Text = SaveFileDialog_Form_Main.FileName
        End If
    End Sub

    ''' <summary>
    ''' Returns a short text for the result line and, as a side effect, updates the series counters.
    ''' </summary>
    Private Function Ping_Target(ByVal P_HostOrIP As String, ByVal P_Timeout As Integer, Optional ByVal P_TTL As Integer = 128) As String
        Dim V_Ping As New System.Net.NetworkInformation.Ping()
        Dim V_Result As String
        Dim V_PingOptions As New System.Net.NetworkInformation.PingOptions()
        Dim V_PingBuffer() As Byte

        V_Result = ""

        V_PingOptions.Ttl = P_TTL
        ' The payload is the UTF-16 bytes of a fixed text, so it is twice as long as the text.
        V_PingBuffer = System.Text.Encoding.Unicode.GetBytes("DalleZo Testdata")

        ' A blank host sends nothing and counts nothing; it only beeps and returns an empty
        ' result.
        If Trim(P_HostOrIP) <> "" Then
            ' The ping is counted before the attempt, so timeouts, other statuses and exceptions
            ' all lower the received percentage.
            G_SentPings = G_SentPings + 1
            Try
                Dim V_PingReply As System.Net.NetworkInformation.PingReply = V_Ping.Send(P_HostOrIP, P_Timeout, V_PingBuffer, V_PingOptions)
                If V_PingReply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                    V_Result = G_GoodResult & V_PingReply.Address.ToString() & " (" & Format(V_PingReply.RoundtripTime, "0") & " ms)"
                    ' Min and max equal to -1 mean there has been no reply yet, so the first reply
                    ' sets both; replies of 20, 12 and 35 ms leave min at 12 and max at 35.
                    If G_MinEcho = -1 Then
                        G_MinEcho = V_PingReply.RoundtripTime()
                        G_MaxEcho = V_PingReply.RoundtripTime()
                    Else
                        If V_PingReply.RoundtripTime < G_MinEcho Then
                            G_MinEcho = V_PingReply.RoundtripTime
                        End If
                        If V_PingReply.RoundtripTime > G_MaxEcho Then
                            G_MaxEcho = V_PingReply.RoundtripTime
                        End If
                    End If
                    G_ReceivedEchos = G_ReceivedEchos + 1
                    G_AllEchoes = G_AllEchoes + V_PingReply.RoundtripTime
                ElseIf V_PingReply.Status = System.Net.NetworkInformation.IPStatus.TimedOut Then
                    V_Result = "timed out"
                ElseIf V_PingReply.Status = System.Net.NetworkInformation.IPStatus.DestinationHostUnreachable Then
                    V_Result = "unreachable"
                ElseIf V_PingReply.Status = System.Net.NetworkInformation.IPStatus.TtlExpired Then
                    V_Result = "TTL expired"
                Else
                    V_Result = "unknown error"
                End If
            Catch ex As Exception
                ' Every exception from Send is reported with this same text.
                V_Result = "failed (invalid host)"
            End Try
        Else
            Beep()
        End If

        V_Ping.Dispose()
        Return V_Result

    End Function

    Private Sub Button_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Help.Click
        Me.Display_HelpText()
    End Sub

    Private Sub Display_HelpText()
        MsgBox("DalleZo is a ping tool with logging functionality (csv file format), lookup and traceroute." & vbNewLine & vbNewLine & _
        "This program is freeware for private and commercial use. It is provided ""as is"" without any warranty." & vbNewLine & _
        "The author is not responsible for any loss or damage, which was caused by the use of the program." & vbNewLine & vbNewLine & _
        "To report bugs, get more information or contact please visit www.sampletools.example." & vbNewLine & vbNewLine & _
        "(c) 2005 - 2006 Pat Example", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "DalleZo - Information")
    End Sub

    Private Sub Set_Form_State_Main(ByVal P_Runningmode As Boolean)
        Dim V_Control As Windows.Forms.Control

        ' Only direct children of the form are visited, so controls inside containers follow their
        ' container's state.
        For Each V_Control In Me.Controls
            If (V_Control.Tag) <> "always_enabled" Then V_Control.Enabled = Not P_Runningmode
        Next

        If P_Runningmode Then
            Button_StartStop.Text = "Stop ping"
        Else
            Button_StartStop.Text = "Start ping"
        End If
    End Sub

    Private Sub Timer_Ping_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Ping.Tick
        ' A ping goes out only during a series and once at least the chosen number of seconds has
        ' passed, so the real spacing also depends on the timer's own tick interval.
        If G_Contiuously And DateDiff(DateInterval.Second, G_Last_Action, Now) >= NumericUpDown_RepeatEvery.Value Then
            ' The time is taken before pinging, so the interval runs from one ping's start to the
            ' next, whatever the timeout makes Send wait.
            G_Last_Action = Now

            Dim V_Result As String = Me.Ping_Target(TextBox_HostOrIP.Text, Val(NumericUpDown_Timeout.Value), Val(NumericUpDown_TTL.Value))
            Me.Process_Result("trying " & TextBox_HostOrIP.Text & " ..." & vbTab & V_Result, True)
        End If
    End Sub

    ''' <summary>
    ''' The series counters are left untouched; only the history and the display are blanked.
    ''' </summary>
    Private Sub Clear_All_Results()
        Dim V_Add As Integer

        For V_Add = 0 To G_Line_History_Max
            G_Line_History(V_Add) = ""
        Next
        RichTextBox_Result.Text = ""

    End Sub

    Private Sub Button_ClearResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearResults.Click
        Me.Clear_All_Results()
    End Sub

    Private Sub LinkLabel_SyreTor_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_SyreTor.LinkClicked
        System.Diagnostics.Process.Start("http://www.sampletools.example/")
    End Sub

    Private Sub Button_Traceroute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Traceroute.Click
        Dim V_HostOrIP As String = Trim(TextBox_HostOrIP.Text)
        If Len(V_HostOrIP) > 0 Then
            ' The trimmed host is passed to the traceroute form through its Tag, and the form is
            ' shown modally.
            Form_Traceroute.Tag = V_HostOrIP
            Form_Traceroute.ShowDialog()
        Else
            Beep()
        End If
    End Sub


    Private Sub Button_Lookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Lookup.Click
        ' V_Result starts as the trimmed host and is rebuilt into the output line, so on failure
        ' it still holds the host name.
        Dim V_Result As String = Trim(TextBox_HostOrIP.Text)
        If Len(V_Result) > 0 Then
            Dim V_IPHostEntry As System.Net.IPHostEntry
            Dim V_IPAddress As System.Net.IPAddress
            Dim V_IsFirstAddress As Boolean = True
            Try
                V_IPHostEntry = System.Net.Dns.GetHostEntry(V_Result)
                ' An empty address list leaves V_Result as the bare host name, which is then
                ' logged as it is.
                For Each V_IPAddress In V_IPHostEntry.AddressList
                    If V_IsFirstAddress Then
                        ' The first address swaps the plain host for the line prefix, and later
                        ' addresses only add a comma separator.
                        V_Result = "Lookup " & V_Result & ":" & vbTab
                    Else
                        V_Result = V_Result & ", "
                    End If
                    V_Result = V_Result & V_IPAddress.ToString()
                    V_IsFirstAddress = False
                Next
            Catch ex As Exception
                V_Result = "Lookup " & V_Result & ":" & vbTab & "failed (host not found or invalid)"
            End Try
            Me.Process_Result(V_Result, True)
        Else
            Beep()
        End If

    End Sub
End Class
