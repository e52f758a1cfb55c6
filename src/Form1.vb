' A Windows form that sends single-character commands over one serial port and shows the single
' bytes that come back. Form1_Load creates and configures the port, then enables the radio buttons
' that match the system's port names. BtnStart_Click opens the port and starts the Read thread,
' and BtnStop_Click and FormClosing clear continua, join that thread and close the port. Read runs
' off the UI thread and leaves each received byte in RisposteRS232, and Timer1_Tick takes it on
' the UI thread to update the text boxes and two check boxes. Every handler uses _serialPort, so
' Load must have run first.
Imports System.IO.Ports
Imports System.Threading


Public Class Form1


    ''' <summary>
    ''' The one port shared by the UI handlers and the Read thread. It exists only after Form1_Load
    ''' has run.
    ''' </summary>
    Dim Shared _serialPort As SerialPort
    ''' <summary>
    ''' Holds the last nonzero byte received, and 0 means nothing is pending. Read overwrites it, so
    ''' if bytes 69 and 70 arrive between two ticks, Timer1_Tick sees only 70.
    ''' </summary>
    Private Shared RisposteRS232 As Int32
    ''' <summary>
    ''' BtnStart_Click replaces this with a new thread each time before starting it, because a
    ''' Thread object can be started only once.
    ''' </summary>
    Dim readThread As New Thread(AddressOf Read)
  
  
    Dim Shared stop_invio As Boolean = False
    ''' <summary>
    ''' Keeps Read looping. Read checks it only between reads, so after it is cleared the thread
    ''' ends once its current read returns or times out.
    ''' </summary>
    Dim Shared continua As Boolean = True


    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The flag is cleared before Join, because otherwise Read would keep looping and Join
        ' would not return.
        continua = False
        If _serialPort.IsOpen = True Then
            readThread.Join()
            _serialPort.Close()
        End If


    End Sub

    ''' <summary>
    ''' All setup shares one Try. A failing step skips every later one, so an unparsable baud rate
    ''' leaves parity, data bits, stop bits and handshake at the values SerialPort had when it was
    ''' constructed.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' These calls make the first 32 and 28 characters of each label clickable. LinkData is
            ' the string the LinkClicked handlers pass to Process.Start.
            LinkLabel3.Links.Add(0, 32, "MAILTO:relay.support@officelabs.example")
            LinkLabel4.Links.Add(0, 28, "http://www.relaylabs.example")

            _serialPort = New SerialPort()
            ' The 500 ms read timeout also bounds how long BtnStop and FormClosing wait in Join. It
            ' is set before the prompts, so that it holds even when a setting below fails.
            _serialPort.ReadTimeout = 500
            _serialPort.WriteTimeout = 500
            ' This is only a starting name: BtnStart_Click sets PortName again from the checked
            ' radio button.
            _serialPort.PortName = SetPortName("COM1")

            Dim portName As String
            ' Buttons are only ever enabled here, never disabled, so a port that disappears later
            ' keeps its button enabled.
            For Each portName In System.IO.Ports.SerialPort.GetPortNames()

                ' InStr is 1-based, and "> 1" requires the digit after the first character. For
                ' example, "COM3" gives InStr = 4 and enables RadioButton3. Ports 1 and 2 need a
                ' non-digit before the digit, so that COM10, COM11 and COM12 do not enable them.
                If portName Like "*[!0-9]1" Then Me.RadioButton1.Enabled = True
                If portName Like "*[!0-9]2" Then Me.RadioButton2.Enabled = True
                If InStr(portName, "3") > 1 Then Me.RadioButton3.Enabled = True
                If InStr(portName, "4") > 1 Then Me.RadioButton4.Enabled = True
                If InStr(portName, "5") > 1 Then Me.RadioButton5.Enabled = True
                If InStr(portName, "6") > 1 Then Me.RadioButton6.Enabled = True
                If InStr(portName, "7") > 1 Then Me.RadioButton7.Enabled = True
                If InStr(portName, "8") > 1 Then Me.RadioButton8.Enabled = True
                If InStr(portName, "9") > 1 Then Me.RadioButton9.Enabled = True
                If InStr(portName, "10") > 1 Then Me.RadioButton10.Enabled = True
                If InStr(portName, "11") > 1 Then Me.RadioButton11.Enabled = True
                If InStr(portName, "12") > 1 Then Me.RadioButton12.Enabled = True


            Next portName


            ' Each Set function prompts on the console and returns its argument when the answer is
            ' empty. A bad answer throws into the Catch below.
            _serialPort.BaudRate = SetPortBaudRate(115200)
            _serialPort.Parity = SetPortParity(Parity.None)
            _serialPort.DataBits = SetPortDataBits(8)
            _serialPort.StopBits = SetPortStopBits(StopBits.One)
            _serialPort.Handshake = SetPortHandshake(Handshake.None)
             


        Catch ex As Exception
            MessageBox.Show("Impossibile eseguire il programma, verificare l'installazione del Framework sul PC, contattare relay.support@officelabs.example")
        End Try

    End Sub
    ''' <summary>
    ''' Reads one byte per call under the 500 ms timeout. A timeout is swallowed so the loop can
    ''' check continua again. A zero count or a zero byte is dropped so that 0 keeps meaning
    ''' "nothing pending" for Timer1_Tick.
    ''' </summary>
    Public Shared Sub Read()
        While continua
            Try
                ' The buffer has 11 elements, but each Read asks for one byte, so only index 0 is
                ' ever filled.
                Dim recv_serialPort(10) As Byte
                Dim lun_buffer_seriale As Int32
                lun_buffer_seriale = _serialPort.Read(recv_serialPort, 0, 1) 'legge il primo byte disponibile restituisce il numero di byte letti

                If lun_buffer_seriale < 1 Then
                    ' Exit Try skips the Catch blocks and goes on to the next loop pass.
                    Exit Try
                Else
                    If recv_serialPort(0) < 1 Then
                        Exit Try
                    Else
                        RisposteRS232 = recv_serialPort(0)
                    End If
                End If

            Catch ex As TimeoutException
            Catch ex As Exception
                ' The port failed or was closed under the reader: only the reader ends, and Stop
                ' and Start open the port again with a new one.
                Exit While
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Lists the system's port names on the console and returns the typed line unchanged, or the
    ''' default when the line is empty.
    ''' </summary>
    Public Shared Function SetPortName(ByVal defaultPortName As String) As String
        Console.WriteLine("Available Ports:")

        Dim s As String
        For Each s In System.IO.Ports.SerialPort.GetPortNames()

            Console.WriteLine("   {0}", s)
        Next s

        Console.Write("COM port({0}): ", defaultPortName)
        Dim portName As String = Console.ReadLine

        ' VB's = treats Nothing as "", so a closed console input, where ReadLine returns Nothing,
        ' also gives the default.
        If portName = "" Then
            portName = defaultPortName
        End If
        Return portName
    End Function

    ''' <summary>
    ''' Same prompt pattern as SetPortName. The empty-answer default is turned into text so that a
    ''' single Parse handles both cases.
    ''' </summary>
    Public Shared Function SetPortBaudRate(ByVal defaultPortBaudRate As Integer) As Integer
        Console.Write("Baud Rate({0}): ", defaultPortBaudRate)

        Dim baudRate As String = Console.ReadLine

        If baudRate = "" Then
            baudRate = defaultPortBaudRate.ToString
        End If

        ' Non-numeric input such as "fast" makes Int32.Parse throw FormatException.
        Return Int32.Parse(baudRate)
    End Function

    ''' <summary>
    ''' Prints every Parity name and parses the answer as a Parity value.
    ''' </summary>
    Public Shared Function SetPortParity(ByVal defaultPortParity As Parity) As Parity
        Console.WriteLine("Available Parity options:")

        Dim s As String
        For Each s In [System].Enum.GetNames(GetType(Parity))
            Console.WriteLine("   {0}", s)
        Next s

        Console.Write("Parity({0}):", defaultPortParity.ToString)

        Dim StrParity As String = Console.ReadLine

        If StrParity = "" Then
            StrParity = defaultPortParity.ToString
        End If

        ' Enum.Parse is case-sensitive here, so "even" throws ArgumentException while "Even"
        ' works. A numeric answer also parses: "2" gives Parity.Even.
        Return [System].Enum.Parse(GetType(Parity), StrParity)
    End Function

    ''' <summary>
    ''' Same pattern as SetPortBaudRate. The value is checked only when the DataBits property is
    ''' set.
    ''' </summary>
    Public Shared Function SetPortDataBits(ByVal defaultPortDataBits As Integer) As Integer
        Console.Write("Data Bits({0}): ", defaultPortDataBits)

        Dim dataBits As String = Console.ReadLine

        If dataBits = "" Then
            dataBits = defaultPortDataBits.ToString
        End If

        Return Int32.Parse(dataBits)
    End Function

    ''' <summary>
    ''' Every listed name parses, including None. However, SerialPort's StopBits setter raises
    ''' ArgumentOutOfRangeException for None, and that exception lands in Load's Catch.
    ''' </summary>
    Public Shared Function SetPortStopBits(ByVal defaultPortStopBits As StopBits) As StopBits
        Console.WriteLine("Available Stop Bits options:")

        Dim s As String
        For Each s In [System].Enum.GetNames(GetType(StopBits))
            Console.WriteLine("   {0}", s)
        Next s

        Console.Write("Stop Bits({0}):", defaultPortStopBits.ToString)

        Dim StrStopBits As String = Console.ReadLine

        If StrStopBits = "" Then
            StrStopBits = defaultPortStopBits.ToString
        End If

        Return [System].Enum.Parse(GetType(StopBits), StrStopBits)
    End Function

    ''' <summary>
    ''' Same list, prompt and parse pattern as SetPortParity, with Handshake.None as the default.
    ''' </summary>
    Public Shared Function SetPortHandshake(ByVal defaultPortHandshake As Handshake) As Handshake
        Console.WriteLine("Available Handshake options:")

        Dim s As String
        For Each s In [System].Enum.GetNames(GetType(Handshake))
            Console.WriteLine("   {0}", s)
        Next s

        Console.Write("Handshake({0}):", defaultPortHandshake.ToString)

        Dim StrHandshake As String = Console.ReadLine

        If StrHandshake = "" Then
            StrHandshake = defaultPortHandshake.ToString
        End If

        Return [System].Enum.Parse(GetType(Handshake), StrHandshake)
    End Function

    ''' <summary>
    ''' Sends the text box content as it stands, with no terminator added. A write that cannot
    ''' finish within the 500 ms WriteTimeout raises TimeoutException out of this handler.
    ''' </summary>
    Private Sub Btn_invia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_invia.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write(TxtSend.Text)
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any value above zero marks an unread byte. It is taken and reset to 0 in one step, so each
        ' byte is shown and decoded once, and one that Read stores meanwhile waits for the next tick.
        Dim risposta As Int32 = Interlocked.Exchange(RisposteRS232, 0)
        If risposta > 0 Then
            TxtRicevuto.Text = ""

            TxtRicevuto.Text = risposta
            ' For example, byte 71 shows "71" in TxtRicevuto and "G" in TxtChar, and it checks
            ' ChkPuls2.
            TxtChar.Text = Chr(risposta)  'cosa arriva

            ' Only E, F, G and H change the check boxes. Every other byte is just displayed.
            If (TxtChar.Text = "E") Then
                ChkPuls1.Checked = True
            End If
            If (TxtChar.Text = "F") Then
                ChkPuls1.Checked = False
            End If
            If (TxtChar.Text = "G") Then
                ChkPuls2.Checked = True
            End If
            If (TxtChar.Text = "H") Then
                ChkPuls2.Checked = False
            End If
        End If


    End Sub


    ''' <summary>
    ''' Closes any open port, picks the port name from the checked radio button, opens the port and
    ''' starts a fresh reader.
    ''' </summary>
    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        If _serialPort.IsOpen = True Then
            continua = False
            System.Windows.Forms.Application.DoEvents()

            ' Closing while the old reader is inside Read makes that call fail, and Read's general
            ' Catch then ends that thread.
            _serialPort.Close()
        End If

        ' The checked button's name is the prompt default, so an empty console answer keeps that
        ' choice. If no button is checked, PortName stays as it was. If several are checked, the
        ' last matching line wins.
        If RadioButton1.Checked = True Then _serialPort.PortName = SetPortName("COM1")
        If RadioButton2.Checked = True Then _serialPort.PortName = SetPortName("COM2")
        If RadioButton3.Checked = True Then _serialPort.PortName = SetPortName("COM3")
        If RadioButton4.Checked = True Then _serialPort.PortName = SetPortName("COM4")
        If RadioButton5.Checked = True Then _serialPort.PortName = SetPortName("COM5")
        If RadioButton6.Checked = True Then _serialPort.PortName = SetPortName("COM6")
        If RadioButton7.Checked = True Then _serialPort.PortName = SetPortName("COM7")
        If RadioButton8.Checked = True Then _serialPort.PortName = SetPortName("COM8")
        If RadioButton9.Checked = True Then _serialPort.PortName = SetPortName("COM9")
        If RadioButton10.Checked = True Then _serialPort.PortName = SetPortName("COM10")
        If RadioButton11.Checked = True Then _serialPort.PortName = SetPortName("COM11")
        If RadioButton12.Checked = True Then _serialPort.PortName = SetPortName("COM12")

        ' If Open throws, for example because the port is in use, the handler stops here and no
        ' button changes state.
        _serialPort.Open()
        ' Start and Stop both clear the flag, so it must be set again before the new thread
        ' starts, or Read would return at once.
        continua = True
        readThread = New Thread(AddressOf Read)
        readThread.Start()

        ' Disabling Start while a reader runs keeps this handler from opening the port a second
        ' time.
        Btn_invia.Enabled = True
        BtnStop.Enabled = True
        BtnStart.Enabled = False

        Btn_ON_rele1.Enabled = True
        Btn_ON_rele2.Enabled = True
        Btn_ON_rele3.Enabled = True
        Btn_ON_rele4.Enabled = True
        Btn_OFF_rele1.Enabled = True
        Btn_OFF_rele2.Enabled = True
        Btn_OFF_rele3.Enabled = True
        Btn_OFF_rele4.Enabled = True
        Btn_Leggi_puls1.Enabled = True
        Btn_Leggi_puls2.Enabled = True

 
    End Sub

    ''' <summary>
    ''' Disables the command buttons first, then stops the reader and closes the port.
    ''' </summary>
    Private Sub BtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStop.Click
        Btn_invia.Enabled = False
        BtnStop.Enabled = False
        BtnStart.Enabled = True

        Btn_ON_rele1.Enabled = False
        Btn_ON_rele2.Enabled = False
        Btn_ON_rele3.Enabled = False
        Btn_ON_rele4.Enabled = False
        Btn_OFF_rele1.Enabled = False
        Btn_OFF_rele2.Enabled = False
        Btn_OFF_rele3.Enabled = False
        Btn_OFF_rele4.Enabled = False
        Btn_Leggi_puls1.Enabled = False
        Btn_Leggi_puls2.Enabled = False

        ' Join runs on the UI thread, so the form does not repaint until Read returns.
        continua = False
        readThread.Join()
        If _serialPort.IsOpen = True Then _serialPort.Close()
    End Sub


    ''' <summary>
    ''' Each command is one character: relays 1 to 4 on send "6", "8", "a" and "c", off send "7",
    ''' "9", "b" and "d". TxtSend then shows what was sent, so Btn_invia can send it again.
    ''' </summary>
    Private Sub Btn_ON_rele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ON_rele1.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("6")
            TxtSend.Text = "6"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")
        End If
    End Sub
    Private Sub Btn_OFF_rele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OFF_rele1.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("7")
            TxtSend.Text = "7"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")
        End If

    End Sub
    Private Sub Btn_ON_rele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ON_rele2.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("8")
            TxtSend.Text = "8"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If

    End Sub

    Private Sub Btn_OFF_rele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OFF_rele2.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("9")
            TxtSend.Text = "9"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If

    End Sub


    Private Sub Btn_ON_rele3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ON_rele3.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("a")
            TxtSend.Text = "a"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If

    End Sub

    Private Sub Btn_OFF_rele3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OFF_rele3.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("b")
            TxtSend.Text = "b"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If

    End Sub


    Private Sub Btn_ON_rele4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ON_rele4.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("c")
            TxtSend.Text = "c"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If

    End Sub

    Private Sub Btn_OFF_rele4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OFF_rele4.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("d")
            TxtSend.Text = "d"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If

    End Sub


    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck: checked sends "0", unchecked sends "2". When
    ''' the port is closed, only the message appears and the box keeps its new state.
    ''' </summary>
    Private Sub ChkLed1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkLed1.CheckedChanged
        If ChkLed1.Checked = True Then
            If _serialPort.IsOpen = True Then
                _serialPort.Write("0")
                TxtSend.Text = "0"
            Else
                MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

            End If
        Else
            If _serialPort.IsOpen = True Then
                _serialPort.Write("2")
                TxtSend.Text = "2"
            Else
                MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")
            End If
        End If


    End Sub


    ''' <summary>
    ''' Same scheme as ChkLed1, with "1" for checked and "3" for unchecked.
    ''' </summary>
    Private Sub ChkLed2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkLed2.CheckedChanged
        If ChkLed2.Checked = True Then

            If _serialPort.IsOpen = True Then
                _serialPort.Write("1")
                TxtSend.Text = "1"

            Else
                MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

            End If
        Else
            If _serialPort.IsOpen = True Then
                _serialPort.Write("3")
                TxtSend.Text = "3"
            Else
                MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends "4". Any byte the device returns reaches the form only through Read and Timer1_Tick.
    ''' </summary>
    Private Sub Btn_Leggi_puls1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Leggi_puls1.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("4")
            TxtSend.Text = "4"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If


    End Sub
    Private Sub Btn_Leggi_puls2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Leggi_puls2.Click
        If _serialPort.IsOpen = True Then
            _serialPort.Write("5")
            TxtSend.Text = "5"
        Else
            MessageBox.Show("Prima di inviare un comando occorre aprire la comunicazione seriale")

        End If

    End Sub

    ''' <summary>
    ''' Process.Start hands the stored link string to the shell, which opens it with the handler
    ''' registered for that scheme. LinkLabel3_LinkClicked does the same.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub


    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub


End Class
