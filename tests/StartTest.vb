Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports Xunit

' Form1's fields are Shared: no two tests may open it at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the real built program in a separate Mono process, unlike SerialTest, which hosts Form1
''' inside the test process.
''' </summary>
Public Class StartTest

    ''' <summary>
    ''' Starts the built program as the README does, presses Enter at each console prompt, and
    ''' looks for its window, and the protocol text from the resources, on the X display.
    ''' </summary>
    <Fact>
    Public Sub ProgramPromptsAndOpensItsWindow()
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Releseriale.exe")
        ' Redirection lets the test answer the prompts and read them back.
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using program = Process.Start(info)
            Try
                ' One empty line per prompt, all written at once; they wait in the pipe until each
                ' prompt reads one.
                program.StandardInput.Write(New String(ControlChars.Lf, 6))
                program.StandardInput.Flush()
                Dim seen As New StringBuilder()
                ' Read one character at a time because the last prompt ends without a newline, so
                ' ReadLine would block; ends early if output closes.
                Do Until seen.ToString().EndsWith("Handshake(None):")
                    Dim c = program.StandardOutput.Read()
                    If c < 0 Then Exit Do
                    seen.Append(ChrW(c))
                Loop
                Dim prompts = {"COM port(COM1): ", "Baud Rate(115200): ", "Parity(None):",
                               "Data Bits(8): ", "Stop Bits(One):", "Handshake(None):"}
                Dim at = 0
                For Each prompt In prompts
                    ' Each search starts where the previous prompt was found, so the prompts must
                    ' appear in this order.
                    at = seen.ToString().IndexOf(prompt, at)
                    Assert.True(at >= 0, "missing prompt " & prompt & " in: " & seen.ToString())
                Next

                Dim windows = ""
                ' Polls up to 100 times, 200 ms apart, about 20 seconds, for the label text among
                ' the window names xwininfo prints in quotes.
                For i = 1 To 100
                    windows = Run("xwininfo", "-root -tree")
                    If windows.Contains("""Comandi alla scheda") Then Exit For
                    Threading.Thread.Sleep(200)
                Next
                Assert.Contains("""Scheda relè vers1 """, windows)
                Assert.Contains("""Comandi alla scheda (un carattere):", windows)
                ' The program must still be running after showing its window.
                Assert.False(program.HasExited)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    Private Shared Function Run(command As String, arguments As String) As String
        Dim info As New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(info)
            ' Reading all output before WaitForExit keeps a full output pipe from blocking the
            ' child.
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

End Class
