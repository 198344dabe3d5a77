Option Explicit On
Option Strict On

Imports System.Threading
Imports System.Windows.Forms
Imports system.diagnostics
Imports system.net
Imports system.net.networkinformation
Imports system.text
Imports system.timers
Imports system.runtime.interopservices
Imports system.net.sockets

''' <summary>
''' Traceroute window: the address to trace must be in Tag before the form is shown, because the
''' whole trace runs in the Shown handler on the UI thread.
''' </summary>
Public Class Form_Traceroute

    ''' <summary>
    ''' Milliseconds each Ping.Send waits for a reply; this is also the longest a Close click may
    ''' wait before it is handled.
    ''' </summary>
    Private Const G_Trace_Timeout As Integer = 5000            'maximum timeout for one single hop   
    Private Const G_MaxHops As Integer = 32                    'maximum hops to be tried before giving up
    ''' <summary>
    ''' Set by Button_Close and by the reply handling; the loop reads it only between hops.
    ''' </summary>
    Private G_StopNow As Boolean                               'signals, if the user wants to abort the trace, eg. by 
    'clicking another button or closing the form

    '--------------------------------------------------------------------------
    'Function: Perform the traceroute
    'Needed Parameters: Address/name to be traced in Form_Traceroute.Tag.ToString
    '--------------------------------------------------------------------------
    Private Sub Form_Traceroute_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown


        Dim Trace_Receiver As PingReply
        Dim Trace_Sender As New Ping()

        Dim Trace_Options As New PingOptions()

        ' A Tag of Nothing throws here, before any output is written.
        Dim Trace_Address As String = Me.Tag.ToString             'where to trace?
        Dim Trace_Is_Successfull As Boolean = False         'if the remote host was reached and replied
        G_StopNow = False
        Dim Trace_Start_Time As DateTime                    'helps to calculate the time the ping takes
        Dim Trace_Elapsed_Time As TimeSpan                  'timespan between start and end of ping
        Dim Trace_Hop As Integer = 0                        'counts the hop

        ' Unicode uses two bytes per character, so these 17 characters give a 34-byte payload.
        Dim Trace_Buffer() As Byte = _
        Encoding.Unicode.GetBytes("DalleZo Testdata")      'A buffer irrelevant user data

        Me.Text = "DalleZo - Traceroute over a maximum of " & _
                  Format(G_MaxHops) & " hops"               'show the user what is happening
        RichTextBox_Trace_Results.Text = ""
        RichTextBox_Trace_Results.AppendText("TRACEROUTE:" & vbTab & Trace_Address & " ..." & vbNewLine & vbNewLine)
        Cursor = Cursors.WaitCursor                 'set cursor to indicate that the mouse need to wait
        UseWaitCursor = True                    'this also activates the wait cursor

        While Trace_Hop < G_MaxHops And G_StopNow = False                       'try a maximum of MaxHops times or until host reached and replied to the ping

            RichTextBox_Trace_Results.Select( _
                RichTextBox_Trace_Results.TextLength, 0)        'ensure that the recent line is visible
            RichTextBox_Trace_Results.ScrollToCaret()
            Me.Refresh()                                        'show me the recent trace result

            Trace_Hop += 1                                      'increase the packet characteristic hop by one for the next try
            ' A probe with TTL n expires at the nth router, which answers TtlExpired with its own
            ' address; TTL 1 reaches the first router.
            Trace_Options.Ttl = Trace_Hop                           

            Trace_Start_Time = Now

            Try

                Trace_Receiver = Trace_Sender.Send(Trace_Address, _
                                                   G_Trace_Timeout, _
                                                   Trace_Buffer, _
                                                   Trace_Options)
                ' This measures the whole blocking Send call, not the RoundtripTime of the reply.
                Trace_Elapsed_Time = (Now()).Subtract(Trace_Start_Time)

                ' Success and DestinationPortUnreachable both count as reached; the unreachable
                ' statuses end the trace as a failure.
                Select Case Trace_Receiver.Status
                    'network unreachable, time exceeded, ttl reached
                    Case IPStatus.Success                                                    'remote host reached and replied
                        Trace_Is_Successfull = True
                        G_StopNow = True

                    Case IPStatus.DestinationPortUnreachable
                        Trace_Is_Successfull = True
                        G_StopNow = True

                    Case IPStatus.BadDestination, _
                         IPStatus.BadRoute, _
                         IPStatus.DestinationHostUnreachable, _
                         IPStatus.DestinationNetworkUnreachable, _
                         IPStatus.DestinationProtocolUnreachable, _
                         IPStatus.DestinationUnreachable

                        G_StopNow = True

                    Case IPStatus.TtlExpired
                        ' Hop numbers are padded to two digits, e.g. 3 shows as "03"; the brackets
                        ' stay empty when no host name is found, and the lookup blocks the window.
                        RichTextBox_Trace_Results.AppendText("Hop no. " & Format(Trace_Hop, "00") & _
                                                         ":" & vbTab & Trace_Receiver.Address.ToString & _
                                                        "" & " (" & Reverse_Lookup(Trace_Receiver.Address. _
                                                        ToString) & "), replied in " & _
                                                        Format(Trace_Elapsed_Time.TotalMilliseconds, "0") & " ms" & vbNewLine)
                    ' A silent router does not end the trace; the next TTL is still tried.
                    Case IPStatus.TimedOut
                        RichTextBox_Trace_Results.AppendText("Hop no. " & Format(Trace_Hop, "00") & ": " & vbTab & "timed out" & vbNewLine)
                    Case Else
                        G_StopNow = True
                End Select
            Catch ex As Exception
                ' Any exception, e.g. a name that cannot be resolved, ends the trace and is
                ' reported as unreachable.
                G_StopNow = True
            End Try

            ' Lets a Close click run between hops, so that G_StopNow ends the loop.
            My.Application.DoEvents()                                                'make sure that the application is still responsive
        End While
        Trace_Sender.Dispose()

        'Show the last line of the trace here
        If Trace_Is_Successfull = True Then
            ' Trace_Is_Successfull is set only after a reply, so Trace_Receiver and the elapsed
            ' time belong to the destination's reply.
            RichTextBox_Trace_Results.AppendText("Host reached:" & vbTab & Trace_Receiver.Address.ToString & _
                                                 ", replied in " & _
                                                 Format(Trace_Elapsed_Time.TotalMilliseconds, "0") & " ms" & vbNewLine)
        Else
            RichTextBox_Trace_Results.AppendText("Host unreachable" & vbNewLine)
        End If

        Cursor = Cursors.Default                                                     'set cursor to indicate that the mouse does not need to wait anymore.
        UseWaitCursor = False                                                    'deactivat the wait cursor

    End Sub
    '--------------------------------------------------------------------------

    '--------------------------------------------------------------------------
    'Stop tracing
    '--------------------------------------------------------------------------
    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click

        ' The loop finishes the hop in progress before it sees this flag.
        G_StopNow = True            'bring the action to an end
        Me.Close()                  'close this form

    End Sub
    '--------------------------------------------------------------------------

    '--------------------------------------------------------------------------
    'Function: Reverse lookup, eg. getting the hostname if you only know the ip
    'Needed parameters: P_IP: IP, whose reverse hostname you want to know
    'Returns: the hostname or an empty String if hostname is not available 
    '--------------------------------------------------------------------------
    Private Function Reverse_Lookup(ByVal P_IP As String) As String

        ' Never throws: any lookup error gives an empty string.
        Dim IP As IPHostEntry

        Try
            'Lookup IP
            IP = Dns.GetHostEntry(P_IP)

            'Store result, eg. Hostname from IP
            Reverse_Lookup = IP.HostName

            'Catch any errors, eg. invalid IP, invalid hostname...
        Catch Ex As Exception
            'to avoid errors...
            Reverse_Lookup = ""

        End Try


        'If the result of the reverse lookup is equal to the IP, then
        'no valid hostname is available. That can happen, even
        'if the hostname is resolved
        If Trim(Reverse_Lookup) = Trim(P_IP) Then
            Reverse_Lookup = ""
        End If

    End Function
    '-------------------------------------------------------------------------- 
End Class
