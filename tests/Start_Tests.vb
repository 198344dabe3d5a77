' Windows Forms is single-threaded: the test classes must not run side by side.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Start_Tests

    ''' <summary>
    ''' Starts the built program under Mono as a user does and waits for its main window on the
    ''' X display (listed by xwininfo), after the splash screen.
    ''' </summary>
    <Fact>
    Public Sub Program_Opens_Its_Main_Window()
        Dim V_Start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DalleZo.exe") & """") With {.UseShellExecute = False, .RedirectStandardError = True}
        Dim V_Errors As New Text.StringBuilder()
        Dim V_Program As Process = Process.Start(V_Start)
        AddHandler V_Program.ErrorDataReceived, Sub(sender, e) V_Errors.AppendLine(e.Data)
        V_Program.BeginErrorReadLine()
        Try
            Dim V_Windows As String = ""
            Dim V_Until As DateTime = Now.AddSeconds(30)
            Do Until V_Windows.Contains("""DalleZo - Freeware (Version ") OrElse V_Program.HasExited OrElse Now > V_Until
                Threading.Thread.Sleep(500)
                Dim V_List As Process = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                V_Windows = V_List.StandardOutput.ReadToEnd()
                V_List.WaitForExit()
            Loop
            Threading.Thread.Sleep(2000)
            Assert.False(V_Program.HasExited, "the program ended: " & V_Errors.ToString())
            Assert.Contains("""DalleZo - Freeware (Version ", V_Windows)
            Assert.DoesNotContain("Exception", V_Errors.ToString())
        Finally
            If Not V_Program.HasExited Then V_Program.Kill()
        End Try
    End Sub

End Class
