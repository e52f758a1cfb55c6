Imports System.Diagnostics
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Rele_seriale
Imports Xunit

''' <summary>
''' Runs Form1 on one end of a socat pty pair and plays the board on the other end. The README's
''' test command preloads stubs/ptymodem.so, without which SerialPort.Open fails on a pty.
''' </summary>
Public Class SerialTest
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random temp folder holding both pty links, so no two tests
    ''' share link paths; Dispose deletes the folder and everything in it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Tests type this path at Form1's COM port prompt, so the program's SerialPort opens this end.
    ''' </summary>
    Private ReadOnly programEnd As String = Path.Combine(folder, "programma")
    ''' <summary>
    ''' The test plays the board on this end through its own SerialPort.
    ''' </summary>
    Private ReadOnly boardEnd As String = Path.Combine(folder, "scheda")
    Private ReadOnly socat As Process
    Private ReadOnly board As SerialPort
    ''' <summary>
    ''' Set only by OpenForm and left Nothing in tests that never open the form, which is why
    ''' Dispose checks it.
    ''' </summary>
    Private form As Form1

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' socat creates two raw pseudo-terminals with echo off and links them at the two paths, so
        ' bytes written at one end are read unchanged at the other.
        socat = Process.Start("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={1}", programEnd, boardEnd))
        Dim deadline = Now.AddSeconds(10)
        ' socat creates the links on its own schedule, so this polls every 20 ms for up to 10
        ' seconds; past the deadline the loop ends anyway and the board end is opened regardless.
        Do Until File.Exists(programEnd) AndAlso File.Exists(boardEnd) OrElse Now > deadline
            Thread.Sleep(20)
        Loop
        ' The 3 second timeout bounds each byte Received waits for, so a byte the program never
        ' sends fails the test with a TimeoutException instead of hanging.
        board = New SerialPort(boardEnd) With {.ReadTimeout = 3000}
        board.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closed as a user closes it, so that its reader thread stops before the next test.
        If form IsNot Nothing Then
            ' A form the test already closed, as in the window-closing test, is only disposed
            ' here.
            If Not form.IsDisposed Then form.Close()
            form.Dispose()
        End If
        board.Close()
        socat.Kill()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Opens Form1 as the program does, with consoleInput typed at its prompts.</summary>
    Private Sub OpenForm(ByVal consoleInput As String)
        ' Form1 reads its settings from Console while OpenForm runs, so the canned answers must be
        ' installed first, one line per prompt.
        Console.SetIn(New StringReader(consoleInput))
        form = New Form1()
        form.Show()
        ' Lets the newly shown form handle its pending window messages before the test touches its
        ' controls.
        Application.DoEvents()
    End Sub

    Private Function Find(Of T As Control)(ByVal name As String) As T
        ' Searches nested controls too; indexing the result with (0) throws if no control has that
        ' name, which fails the test.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Sub Click(ByVal button As String)
        ' PerformClick runs the button's Click handler before returning, as a user's click would.
        Find(Of Button)(button).PerformClick()
    End Sub

    Private Shared Function ProgramPort() As SerialPort
        ' Reads Form1's private Shared _serialPort by reflection; being Shared, it is the port of
        ' whichever Form1 instance last set it.
        Return CType(GetType(Form1).GetField("_serialPort", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), SerialPort)
    End Function

    ''' <summary>What the program wrote to the board, count bytes of it.</summary>
    Private Function Received(ByVal count As Integer) As String
        Dim text = ""
        For i = 1 To count
            ' Each byte becomes one character, so 0x36 gives "6"; each read waits up to the
            ' board's ReadTimeout.
            text &= ChrW(board.ReadByte())
        Next
        Return text
    End Function

    ''' <summary>Checks that the program wrote nothing more to the board.</summary>
    Private Sub NothingMoreReceived()
        ' The check passes only if no byte arrives within 300 ms; the timeout stays shortened for
        ' any later read in the same test.
        board.ReadTimeout = 300
        Assert.Throws(Of TimeoutException)(Function() board.ReadByte())
    End Sub

    ''' <summary>Lets the form's timer run until condition holds, for at most 5 seconds.</summary>
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline = Now.AddSeconds(5)
        Do Until condition() OrElse Now > deadline
            ' The form's timer ticks only while this thread pumps messages, so the loop pumps them
            ' and sleeps 20 ms between checks.
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        ' Asserted once more so that reaching the deadline fails the test.
        Assert.True(condition())
    End Sub

    ''' <summary>Runs action, closes the message box it shows and returns that box's text.</summary>
    Private Shared Function MessageOf(ByVal action As Action) As String
        Dim message As String = Nothing
        ' A WinForms timer still ticks while the message box runs its modal loop on this thread,
        ' which is what lets the box be closed from here.
        Dim closer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                ' Any open form that is not a Form1 is taken as the message box; ToList copies the
                ' collection first because closing a box changes OpenForms.
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is Form1).ToList()
                    ' Reads the box's text from the private msgbox_text field of Mono's message
                    ' box form.
                    message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                    box.Close()
                Next
            End Sub
        closer.Start()
        action()
        closer.Dispose()
        ' Nothing when action showed no box.
        Return message
    End Function

    Private Sub StartOnTypedPort()
        ' Answers only the port prompt.
        OpenForm(programEnd & vbLf)
        Click("BtnStart")
    End Sub

    <Fact>
    Public Sub StartOpensTypedPortAndStopFreesIt()
        ' Buttons that must be enabled only while the port is open.
        Dim commandButtons = {"Btn_invia", "BtnStop", "Btn_ON_rele1", "Btn_OFF_rele4", "Btn_Leggi_puls1", "Btn_Leggi_puls2"}
        StartOnTypedPort()
        Assert.True(ProgramPort().IsOpen)
        Assert.Equal(programEnd, ProgramPort().PortName)
        Assert.False(Find(Of Button)("BtnStart").Enabled)
        For Each name In commandButtons
            Assert.True(Find(Of Button)(name).Enabled, name)
        Next

        Click("BtnStop")
        Assert.False(ProgramPort().IsOpen)
        Assert.True(Find(Of Button)("BtnStart").Enabled)
        For Each name In commandButtons
            Assert.False(Find(Of Button)(name).Enabled, name)
        Next
    End Sub

    <Fact>
    Public Sub RelayButtonsWriteTheirCharacters()
        StartOnTypedPort()
        For Each name In {"Btn_ON_rele1", "Btn_OFF_rele1", "Btn_ON_rele2", "Btn_OFF_rele2", "Btn_ON_rele3", "Btn_OFF_rele3", "Btn_ON_rele4", "Btn_OFF_rele4"}
            Click(name)
        Next
        ' Each relay has an on then off character, so the eight clicks give "6789abcd", the order
        ' the board stub expects.
        Assert.Equal("6789abcd", Received(8))
        ' Each command button also puts its character in TxtSend, so after the last click it holds
        ' "d".
        Assert.Equal("d", Find(Of TextBox)("TxtSend").Text)
    End Sub

    <Fact>
    Public Sub LedBoxesWriteTheirCharacters()
        StartOnTypedPort()
        ' Checking and unchecking a box sends its on and off characters: "0" and "2" for Led1, "1"
        ' and "3" for Led2.
        Find(Of CheckBox)("ChkLed1").Checked = True
        Find(Of CheckBox)("ChkLed1").Checked = False
        Find(Of CheckBox)("ChkLed2").Checked = True
        Find(Of CheckBox)("ChkLed2").Checked = False
        Assert.Equal("0213", Received(4))
    End Sub

    <Fact>
    Public Sub ReadButtonsWriteAndAnswersSetTheButtonBoxes()
        StartOnTypedPort()
        Dim puls1 = Find(Of CheckBox)("ChkPuls1"), puls2 = Find(Of CheckBox)("ChkPuls2")
        Click("Btn_Leggi_puls1")
        Click("Btn_Leggi_puls2")
        ' "4" asks for button 1, "5" for button 2.
        Assert.Equal("45", Received(2))

        ' E means button 1 held and F released; G and H answer the same for button 2.
        board.Write("E")
        WaitFor(Function() puls1.Checked)
        ' TxtRicevuto shows the received byte's value in decimal, "E" being 69, and TxtChar the
        ' character itself.
        Assert.Equal("69", Find(Of TextBox)("TxtRicevuto").Text)
        Assert.Equal("E", Find(Of TextBox)("TxtChar").Text)
        board.Write("G")
        WaitFor(Function() puls2.Checked)
        board.Write("F")
        WaitFor(Function() Not puls1.Checked)
        board.Write("H")
        WaitFor(Function() Not puls2.Checked)
        Assert.Equal("H", Find(Of TextBox)("TxtChar").Text)
    End Sub

    <Fact>
    Public Sub SendWritesTheTypedTextUnchanged()
        StartOnTypedPort()
        Find(Of TextBox)("TxtSend").Text = "6 a c"
        Click("Btn_invia")
        ' Spaces included, all five characters go out as typed, with nothing appended, as the next
        ' check confirms.
        Assert.Equal("6 a c", Received(5))
        NothingMoreReceived()
    End Sub

    <Fact>
    Public Sub ClosingTheWindowStopsTheReaderAndClosesThePort()
        StartOnTypedPort()
        ' The private readThread field holds the form's own reader thread.
        Dim reader = CType(GetType(Form1).GetField("readThread", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Thread)
        Assert.True(reader.IsAlive)
        form.Close()
        ' Checked at once, with no wait, so closing the form must already have stopped the thread.
        Assert.False(reader.IsAlive)
        Assert.False(ProgramPort().IsOpen)
    End Sub

    ''' <summary>
    ''' The test host swallows a thread's unhandled exception that would end the program, so Read runs
    ''' here on a thread of the test's own that records it.
    ''' </summary>
    <Fact>
    Public Sub ReadEndsQuietlyWhenThePortFailsUnderIt()
        StartOnTypedPort()
        Dim failure As Exception = Nothing
        Dim reader As New Thread(
            Sub()
                Try
                    ' Form1.Read is Shared and here runs on a second reader beside the form's own.
                    Form1.Read()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        reader.Start()
        ' Closing the port under Read must make it return within 3 seconds without throwing.
        ProgramPort().Close()
        Assert.True(reader.Join(3000))
        Assert.Null(failure)
    End Sub

    ''' <summary>
    ''' Mono here looks the link's target up on PATH instead of handing it to a browser, so programs
    ''' named as the two targets, first on PATH, record that they were started.
    ''' </summary>
    <Fact>
    Public Sub LinksHandTheirTargetsToProcessStart()
        Dim opened = Path.Combine(folder, "aperti")
        ' The web target holds a slash, so its script lives inside an "http:" directory.
        Directory.CreateDirectory(Path.Combine(folder, "http:"))
        For Each target In {"MAILTO:relay.support@officelabs.example", "http:/www.relaylabs.example"}
            ' Each script appends the name it was run as, $0, to the aperti file, giving one line
            ' per start.
            File.WriteAllText(Path.Combine(folder, target), "#!/bin/sh" & vbLf & "echo ""$0"" >> " & opened & vbLf)
            Process.Start("chmod", "+x " & Path.Combine(folder, target)).WaitForExit()
        Next
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' Put first on PATH so these scripts are found before any real program.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & oldPath)
        Try
            OpenForm(programEnd & vbLf)
            For Each name In {"LinkLabel3", "LinkLabel4"}
                Dim label = Find(Of LinkLabel)(name)
                Dim onLinkClicked = GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
                ' Invoking the protected OnLinkClicked raises LinkClicked as a click on the
                ' label's first link would.
                onLinkClicked.Invoke(label, {New LinkLabelLinkClickedEventArgs(label.Links(0))})
            Next
            ' Process.Start returns before the scripts finish, so the test waits for both lines.
            WaitFor(Function() File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 2)
        Finally
            ' Restored even if the wait fails, since PATH is shared by the whole test process.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Dim lines = File.ReadAllLines(opened)
        Assert.Contains(lines, Function(line) line.EndsWith("/MAILTO:relay.support@officelabs.example"))
        Assert.Contains(lines, Function(line) line.EndsWith("/http://www.relaylabs.example"))
    End Sub

    <Fact>
    Public Sub LedBoxWithThePortClosedOnlyShowsTheMessage()
        ' The form is opened but BtnStart is never clicked, so the port stays closed.
        OpenForm(programEnd & vbLf)
        Dim led1 = Find(Of CheckBox)("ChkLed1")
        Assert.Equal("Prima di inviare un comando occorre aprire la comunicazione seriale", MessageOf(Sub() led1.Checked = True))
        ' The box stays checked although nothing was sent.
        Assert.True(led1.Checked)
        NothingMoreReceived()
    End Sub

    <Fact>
    Public Sub ConsoleSettingsAreAppliedAndBadOnesEndInTheMessage()
        ' Answers all six prompts in order: port, baud rate, parity, data bits, stop bits,
        ' handshake.
        OpenForm(programEnd & vbLf & "9600" & vbLf & "Even" & vbLf & "7" & vbLf & "Two" & vbLf & "XOnXOff" & vbLf)
        Dim port = ProgramPort()
        Assert.Equal(9600, port.BaudRate)
        Assert.Equal(Parity.Even, port.Parity)
        Assert.Equal(7, port.DataBits)
        Assert.Equal(StopBits.Two, port.StopBits)
        Assert.Equal(Handshake.XOnXOff, port.Handshake)
        ' Disposed first because the next OpenForm replaces form, and Dispose releases only the
        ' last one.
        form.Dispose()

        ' A baud rate that is not a number ends in a message box starting with the text checked
        ' below.
        Dim message = MessageOf(Sub() OpenForm(programEnd & vbLf & "veloce" & vbLf))
        Assert.StartsWith("Impossibile eseguire il programma", message)
    End Sub

End Class
