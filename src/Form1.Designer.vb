<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.TxtSend = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRicevuto = New System.Windows.Forms.TextBox()
        Me.Btn_invia = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtChar = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.BtnStop = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Btn_ON_rele1 = New System.Windows.Forms.Button()
        Me.Btn_OFF_rele1 = New System.Windows.Forms.Button()
        Me.Btn_OFF_rele2 = New System.Windows.Forms.Button()
        Me.Btn_ON_rele2 = New System.Windows.Forms.Button()
        Me.Btn_OFF_rele3 = New System.Windows.Forms.Button()
        Me.Btn_ON_rele3 = New System.Windows.Forms.Button()
        Me.Btn_OFF_rele4 = New System.Windows.Forms.Button()
        Me.Btn_ON_rele4 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ChkLed1 = New System.Windows.Forms.CheckBox()
        Me.ChkLed2 = New System.Windows.Forms.CheckBox()
        Me.ChkPuls1 = New System.Windows.Forms.CheckBox()
        Me.ChkPuls2 = New System.Windows.Forms.CheckBox()
        Me.Btn_Leggi_puls1 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Btn_Leggi_puls2 = New System.Windows.Forms.Button()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Enabled = False
        Me.RadioButton1.Location = New System.Drawing.Point(9, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.Text = "COM 1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Enabled = False
        Me.RadioButton2.Location = New System.Drawing.Point(9, 43)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "COM 2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Enabled = False
        Me.RadioButton3.Location = New System.Drawing.Point(9, 67)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.Text = "COM 3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSend
        '
        Me.TxtSend.Location = New System.Drawing.Point(64, 21)
        Me.TxtSend.Name = "TxtSend"
        Me.TxtSend.Size = New System.Drawing.Size(29, 20)
        Me.TxtSend.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Da inviare:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Ricevuto:"
        '
        'TxtRicevuto
        '
        Me.TxtRicevuto.Location = New System.Drawing.Point(65, 17)
        Me.TxtRicevuto.Name = "TxtRicevuto"
        Me.TxtRicevuto.Size = New System.Drawing.Size(47, 20)
        Me.TxtRicevuto.TabIndex = 7
        '
        'Btn_invia
        '
        Me.Btn_invia.Enabled = False
        Me.Btn_invia.Location = New System.Drawing.Point(99, 19)
        Me.Btn_invia.Name = "Btn_invia"
        Me.Btn_invia.Size = New System.Drawing.Size(75, 23)
        Me.Btn_invia.TabIndex = 8
        Me.Btn_invia.Text = "Send"
        Me.Btn_invia.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 300
        '
        'TxtChar
        '
        Me.TxtChar.Location = New System.Drawing.Point(137, 17)
        Me.TxtChar.Name = "TxtChar"
        Me.TxtChar.Size = New System.Drawing.Size(46, 20)
        Me.TxtChar.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Btn_invia)
        Me.GroupBox1.Controls.Add(Me.TxtSend)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Invio"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TxtRicevuto)
        Me.GroupBox2.Controls.Add(Me.TxtChar)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 45)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ricezione"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(118, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "="
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Enabled = False
        Me.RadioButton4.Location = New System.Drawing.Point(9, 91)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton4.TabIndex = 13
        Me.RadioButton4.Text = "COM 4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Enabled = False
        Me.RadioButton5.Location = New System.Drawing.Point(9, 115)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton5.TabIndex = 14
        Me.RadioButton5.Text = "COM 5"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Enabled = False
        Me.RadioButton6.Location = New System.Drawing.Point(9, 139)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton6.TabIndex = 15
        Me.RadioButton6.Text = "COM 6"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Enabled = False
        Me.RadioButton7.Location = New System.Drawing.Point(9, 163)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton7.TabIndex = 16
        Me.RadioButton7.Text = "COM 7"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Enabled = False
        Me.RadioButton8.Location = New System.Drawing.Point(9, 187)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton8.TabIndex = 17
        Me.RadioButton8.Text = "COM 8"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Enabled = False
        Me.RadioButton9.Location = New System.Drawing.Point(9, 211)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton9.TabIndex = 18
        Me.RadioButton9.Text = "COM 9"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Enabled = False
        Me.RadioButton10.Location = New System.Drawing.Point(9, 235)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton10.TabIndex = 19
        Me.RadioButton10.Text = "COM 10"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Enabled = False
        Me.RadioButton11.Location = New System.Drawing.Point(9, 259)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton11.TabIndex = 20
        Me.RadioButton11.Text = "COM 11"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Enabled = False
        Me.RadioButton12.Location = New System.Drawing.Point(9, 283)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton12.TabIndex = 21
        Me.RadioButton12.Text = "COM 12"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'BtnStart
        '
        Me.BtnStart.Location = New System.Drawing.Point(9, 304)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(70, 23)
        Me.BtnStart.TabIndex = 22
        Me.BtnStart.Text = "Start"
        Me.BtnStart.UseVisualStyleBackColor = True
        '
        'BtnStop
        '
        Me.BtnStop.Enabled = False
        Me.BtnStop.Location = New System.Drawing.Point(85, 304)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(70, 23)
        Me.BtnStop.TabIndex = 23
        Me.BtnStop.Text = "Stop"
        Me.BtnStop.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 157)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(558, 227)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        Me.TextBox1.WordWrap = False
        '
        'Btn_ON_rele1
        '
        Me.Btn_ON_rele1.Enabled = False
        Me.Btn_ON_rele1.Location = New System.Drawing.Point(210, 9)
        Me.Btn_ON_rele1.Name = "Btn_ON_rele1"
        Me.Btn_ON_rele1.Size = New System.Drawing.Size(88, 23)
        Me.Btn_ON_rele1.TabIndex = 25
        Me.Btn_ON_rele1.Text = "Accendi Relè 1"
        Me.Btn_ON_rele1.UseVisualStyleBackColor = True
        '
        'Btn_OFF_rele1
        '
        Me.Btn_OFF_rele1.Enabled = False
        Me.Btn_OFF_rele1.Location = New System.Drawing.Point(210, 38)
        Me.Btn_OFF_rele1.Name = "Btn_OFF_rele1"
        Me.Btn_OFF_rele1.Size = New System.Drawing.Size(88, 23)
        Me.Btn_OFF_rele1.TabIndex = 26
        Me.Btn_OFF_rele1.Text = "Spegni Relè 1"
        Me.Btn_OFF_rele1.UseVisualStyleBackColor = True
        '
        'Btn_OFF_rele2
        '
        Me.Btn_OFF_rele2.Enabled = False
        Me.Btn_OFF_rele2.Location = New System.Drawing.Point(304, 38)
        Me.Btn_OFF_rele2.Name = "Btn_OFF_rele2"
        Me.Btn_OFF_rele2.Size = New System.Drawing.Size(88, 23)
        Me.Btn_OFF_rele2.TabIndex = 28
        Me.Btn_OFF_rele2.Text = "Spegni Relè 2"
        Me.Btn_OFF_rele2.UseVisualStyleBackColor = True
        '
        'Btn_ON_rele2
        '
        Me.Btn_ON_rele2.Enabled = False
        Me.Btn_ON_rele2.Location = New System.Drawing.Point(304, 9)
        Me.Btn_ON_rele2.Name = "Btn_ON_rele2"
        Me.Btn_ON_rele2.Size = New System.Drawing.Size(88, 23)
        Me.Btn_ON_rele2.TabIndex = 27
        Me.Btn_ON_rele2.Text = "Accendi Relè 2"
        Me.Btn_ON_rele2.UseVisualStyleBackColor = True
        '
        'Btn_OFF_rele3
        '
        Me.Btn_OFF_rele3.Enabled = False
        Me.Btn_OFF_rele3.Location = New System.Drawing.Point(398, 38)
        Me.Btn_OFF_rele3.Name = "Btn_OFF_rele3"
        Me.Btn_OFF_rele3.Size = New System.Drawing.Size(88, 23)
        Me.Btn_OFF_rele3.TabIndex = 30
        Me.Btn_OFF_rele3.Text = "Spegni Relè 3"
        Me.Btn_OFF_rele3.UseVisualStyleBackColor = True
        '
        'Btn_ON_rele3
        '
        Me.Btn_ON_rele3.Enabled = False
        Me.Btn_ON_rele3.Location = New System.Drawing.Point(398, 9)
        Me.Btn_ON_rele3.Name = "Btn_ON_rele3"
        Me.Btn_ON_rele3.Size = New System.Drawing.Size(88, 23)
        Me.Btn_ON_rele3.TabIndex = 29
        Me.Btn_ON_rele3.Text = "Accendi Relè 3"
        Me.Btn_ON_rele3.UseVisualStyleBackColor = True
        '
        'Btn_OFF_rele4
        '
        Me.Btn_OFF_rele4.Enabled = False
        Me.Btn_OFF_rele4.Location = New System.Drawing.Point(492, 38)
        Me.Btn_OFF_rele4.Name = "Btn_OFF_rele4"
        Me.Btn_OFF_rele4.Size = New System.Drawing.Size(88, 23)
        Me.Btn_OFF_rele4.TabIndex = 32
        Me.Btn_OFF_rele4.Text = "Spegni Relè 4"
        Me.Btn_OFF_rele4.UseVisualStyleBackColor = True
        '
        'Btn_ON_rele4
        '
        Me.Btn_ON_rele4.Enabled = False
        Me.Btn_ON_rele4.Location = New System.Drawing.Point(492, 9)
        Me.Btn_ON_rele4.Name = "Btn_ON_rele4"
        Me.Btn_ON_rele4.Size = New System.Drawing.Size(88, 23)
        Me.Btn_ON_rele4.TabIndex = 31
        Me.Btn_ON_rele4.Text = "Accendi Relè 4"
        Me.Btn_ON_rele4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnStop)
        Me.GroupBox3.Controls.Add(Me.BtnStart)
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Controls.Add(Me.RadioButton4)
        Me.GroupBox3.Controls.Add(Me.RadioButton5)
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Controls.Add(Me.RadioButton7)
        Me.GroupBox3.Controls.Add(Me.RadioButton12)
        Me.GroupBox3.Controls.Add(Me.RadioButton8)
        Me.GroupBox3.Controls.Add(Me.RadioButton11)
        Me.GroupBox3.Controls.Add(Me.RadioButton9)
        Me.GroupBox3.Controls.Add(Me.RadioButton10)
        Me.GroupBox3.Location = New System.Drawing.Point(584, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(161, 336)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Configurazione seriale virtuale"
        '
        'ChkLed1
        '
        Me.ChkLed1.AutoSize = True
        Me.ChkLed1.Location = New System.Drawing.Point(248, 97)
        Me.ChkLed1.Name = "ChkLed1"
        Me.ChkLed1.Size = New System.Drawing.Size(50, 17)
        Me.ChkLed1.TabIndex = 34
        Me.ChkLed1.Text = "Led1"
        Me.ChkLed1.UseVisualStyleBackColor = True
        '
        'ChkLed2
        '
        Me.ChkLed2.AutoSize = True
        Me.ChkLed2.Location = New System.Drawing.Point(248, 116)
        Me.ChkLed2.Name = "ChkLed2"
        Me.ChkLed2.Size = New System.Drawing.Size(50, 17)
        Me.ChkLed2.TabIndex = 35
        Me.ChkLed2.Text = "Led2"
        Me.ChkLed2.UseVisualStyleBackColor = True
        '
        'ChkPuls1
        '
        Me.ChkPuls1.AutoSize = True
        Me.ChkPuls1.Location = New System.Drawing.Point(10, 18)
        Me.ChkPuls1.Name = "ChkPuls1"
        Me.ChkPuls1.Size = New System.Drawing.Size(73, 17)
        Me.ChkPuls1.TabIndex = 36
        Me.ChkPuls1.Text = "Pulsante1"
        Me.ChkPuls1.UseVisualStyleBackColor = True
        '
        'ChkPuls2
        '
        Me.ChkPuls2.AutoSize = True
        Me.ChkPuls2.Location = New System.Drawing.Point(10, 49)
        Me.ChkPuls2.Name = "ChkPuls2"
        Me.ChkPuls2.Size = New System.Drawing.Size(73, 17)
        Me.ChkPuls2.TabIndex = 37
        Me.ChkPuls2.Text = "Pulsante2"
        Me.ChkPuls2.UseVisualStyleBackColor = True
        '
        'Btn_Leggi_puls1
        '
        Me.Btn_Leggi_puls1.Enabled = False
        Me.Btn_Leggi_puls1.Location = New System.Drawing.Point(89, 13)
        Me.Btn_Leggi_puls1.Name = "Btn_Leggi_puls1"
        Me.Btn_Leggi_puls1.Size = New System.Drawing.Size(101, 25)
        Me.Btn_Leggi_puls1.TabIndex = 38
        Me.Btn_Leggi_puls1.Text = "Leggi pulsante 1"
        Me.Btn_Leggi_puls1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ChkPuls1)
        Me.GroupBox4.Controls.Add(Me.ChkPuls2)
        Me.GroupBox4.Controls.Add(Me.Btn_Leggi_puls1)
        Me.GroupBox4.Location = New System.Drawing.Point(374, 71)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(196, 76)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Pulsanti"
        '
        'Btn_Leggi_puls2
        '
        Me.Btn_Leggi_puls2.Enabled = False
        Me.Btn_Leggi_puls2.Location = New System.Drawing.Point(463, 115)
        Me.Btn_Leggi_puls2.Name = "Btn_Leggi_puls2"
        Me.Btn_Leggi_puls2.Size = New System.Drawing.Size(101, 25)
        Me.Btn_Leggi_puls2.TabIndex = 39
        Me.Btn_Leggi_puls2.Text = "Leggi pulsante 2"
        Me.Btn_Leggi_puls2.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel3.Location = New System.Drawing.Point(581, 346)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(148, 13)
        Me.LinkLabel3.TabIndex = 40
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "relay.support@officelabs.example"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel4.Location = New System.Drawing.Point(581, 365)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel4.TabIndex = 41
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "http://www.relaylabs.example"
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(210, 71)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(145, 76)
        Me.GroupBox5.TabIndex = 42
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Led"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 391)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Btn_Leggi_puls2)
        Me.Controls.Add(Me.ChkLed2)
        Me.Controls.Add(Me.ChkLed1)
        Me.Controls.Add(Me.Btn_OFF_rele4)
        Me.Controls.Add(Me.Btn_ON_rele4)
        Me.Controls.Add(Me.Btn_OFF_rele3)
        Me.Controls.Add(Me.Btn_ON_rele3)
        Me.Controls.Add(Me.Btn_OFF_rele2)
        Me.Controls.Add(Me.Btn_ON_rele2)
        Me.Controls.Add(Me.Btn_OFF_rele1)
        Me.Controls.Add(Me.Btn_ON_rele1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Scheda relè vers1 "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtSend As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRicevuto As System.Windows.Forms.TextBox
    Friend WithEvents Btn_invia As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtChar As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnStop As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_ON_rele1 As System.Windows.Forms.Button
    Friend WithEvents Btn_OFF_rele1 As System.Windows.Forms.Button
    Friend WithEvents Btn_OFF_rele2 As System.Windows.Forms.Button
    Friend WithEvents Btn_ON_rele2 As System.Windows.Forms.Button
    Friend WithEvents Btn_OFF_rele3 As System.Windows.Forms.Button
    Friend WithEvents Btn_ON_rele3 As System.Windows.Forms.Button
    Friend WithEvents Btn_OFF_rele4 As System.Windows.Forms.Button
    Friend WithEvents Btn_ON_rele4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkLed1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkLed2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPuls1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPuls2 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_Leggi_puls1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Leggi_puls2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox

End Class
