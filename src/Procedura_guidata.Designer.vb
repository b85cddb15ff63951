<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown16 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown17 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown18 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown19 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As EasyZC8AI.DratefenTabPage
    Friend WithEvents TabPage6 As EasyZC8AI.DratefenTabPage
    Friend WithEvents TabPage5 As EasyZC8AI.DratefenTabPage
    Friend WithEvents TabPage7 As EasyZC8AI.DratefenTabPage
    Friend WithEvents DratefenGroupBoxProtocol As EasyZC8AI.DratefenGroupBox
    Friend WithEvents NumericUpDownModbusNewAddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxNewBaud As System.Windows.Forms.ComboBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As EasyZC8AI.DratefenTabPage
    Friend WithEvents cmbModbusCom As System.Windows.Forms.ComboBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents cmbModbusParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbModbusBaud As System.Windows.Forms.ComboBox
    Friend WithEvents numModbusAddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage33 As EasyZC8AI.DratefenTabPage
    Friend WithEvents pbIN1fault As System.Windows.Forms.PictureBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents TabPage29 As EasyZC8AI.DratefenTabPage
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnSendStrum As System.Windows.Forms.Button
    Friend WithEvents btnChangeCfg As System.Windows.Forms.Button
    Friend WithEvents TabPage28 As EasyZC8AI.DratefenTabPage
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents pBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnLoadStrum As System.Windows.Forms.Button
    Friend WithEvents btnLoadFile As System.Windows.Forms.Button
    Friend WithEvents TabPage27 As EasyZC8AI.DratefenTabPage
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnTestCfg As System.Windows.Forms.Button
    Friend WithEvents btnModCfg As System.Windows.Forms.Button
    Friend WithEvents btnNuovaCfg As System.Windows.Forms.Button
    Friend WithEvents TabPage26 As EasyZC8AI.DratefenTabPage
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents ButtonTornaMenuCfg As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents btnSaveCfgFile As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As EasyZC8AI.DratefenTabPage
    Friend WithEvents TabPage3 As EasyZC8AI.DratefenTabPage
    Friend WithEvents TabPage2 As EasyZC8AI.DratefenTabPage
    Friend WithEvents gbIN1 As EasyZC8AI.DratefenGroupBox
    Friend WithEvents cmbIN1rej As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabPage31 As EasyZC8AI.DratefenTabPage
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents btnStopRicAut As System.Windows.Forms.Button
    Friend WithEvents pBarRicercaAut As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPage30 As EasyZC8AI.DratefenTabPage
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabControl = New EasyZC8AI.DratefenTabControl()
        Me.TabPage35 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage30 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage31 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage27 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage28 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage2 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage3 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage4 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage5 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage9 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage29 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage26 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage10 = New EasyZC8AI.DratefenTabPage()
        Me.TabPage33 = New EasyZC8AI.DratefenTabPage()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.cmbModbusCom = New System.Windows.Forms.ComboBox()
        Me.btnRicercaAut = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.DratefenGroupBox18 = New EasyZC8AI.DratefenGroupBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.cmbModbusBaud = New System.Windows.Forms.ComboBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.cmbModbusParity = New System.Windows.Forms.ComboBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.numModbusAddr = New System.Windows.Forms.NumericUpDown()
        Me.btnRicercaMan = New System.Windows.Forms.Button()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.pBarRicercaAut = New System.Windows.Forms.ProgressBar()
        Me.btnStopRicAut = New System.Windows.Forms.Button()
        Me.btnNuovaCfg = New System.Windows.Forms.Button()
        Me.btnModCfg = New System.Windows.Forms.Button()
        Me.btnTestCfg = New System.Windows.Forms.Button()
        Me.btnLoadStrum = New System.Windows.Forms.Button()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbIN1tipo = New System.Windows.Forms.ComboBox()
        Me.gbIN1 = New EasyZC8AI.DratefenGroupBox()
        Me.numIN1inizioScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN1inizioScala = New System.Windows.Forms.Label()
        Me.numIN1fineScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN1fineScala = New System.Windows.Forms.Label()
        Me.numIN1low = New System.Windows.Forms.NumericUpDown()
        Me.numIN1convHigh = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbIN2tipo = New System.Windows.Forms.ComboBox()
        Me.gbIN2 = New EasyZC8AI.DratefenGroupBox()
        Me.numIN2inizioScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN2inizioScala = New System.Windows.Forms.Label()
        Me.numIN2fineScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN2fineScala = New System.Windows.Forms.Label()
        Me.numIN2low = New System.Windows.Forms.NumericUpDown()
        Me.numIN2high = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cmbIN3tipo = New System.Windows.Forms.ComboBox()
        Me.gbIN3 = New EasyZC8AI.DratefenGroupBox()
        Me.numIN3inizioScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN3inizioScala = New System.Windows.Forms.Label()
        Me.numIN3fineScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN3fineScala = New System.Windows.Forms.Label()
        Me.numIN3low = New System.Windows.Forms.NumericUpDown()
        Me.numIN3high = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cmbIN4tipo = New System.Windows.Forms.ComboBox()
        Me.gbIN4 = New EasyZC8AI.DratefenGroupBox()
        Me.numIN4inizioScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN4inizioScala = New System.Windows.Forms.Label()
        Me.numIN4fineScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN4fineScala = New System.Windows.Forms.Label()
        Me.numIN4low = New System.Windows.Forms.NumericUpDown()
        Me.numIN4high = New System.Windows.Forms.NumericUpDown()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cmbIN5tipo = New System.Windows.Forms.ComboBox()
        Me.gbIN5 = New EasyZC8AI.DratefenGroupBox()
        Me.numIN5inizioScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN5inizioScala = New System.Windows.Forms.Label()
        Me.numIN5fineScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN5fineScala = New System.Windows.Forms.Label()
        Me.numIN5low = New System.Windows.Forms.NumericUpDown()
        Me.numIN5high = New System.Windows.Forms.NumericUpDown()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cmbIN6tipo = New System.Windows.Forms.ComboBox()
        Me.gbIN6 = New EasyZC8AI.DratefenGroupBox()
        Me.numIN6inizioScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN6inizioScala = New System.Windows.Forms.Label()
        Me.numIN6fineScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN6fineScala = New System.Windows.Forms.Label()
        Me.numIN6low = New System.Windows.Forms.NumericUpDown()
        Me.numIN6high = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.cmbIN7tipo = New System.Windows.Forms.ComboBox()
        Me.gbIN7 = New EasyZC8AI.DratefenGroupBox()
        Me.numIN7inizioScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN7inizioScala = New System.Windows.Forms.Label()
        Me.numIN7fineScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN7fineScala = New System.Windows.Forms.Label()
        Me.numIN7low = New System.Windows.Forms.NumericUpDown()
        Me.numIN7high = New System.Windows.Forms.NumericUpDown()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cmbIN8tipo = New System.Windows.Forms.ComboBox()
        Me.gbIN8 = New EasyZC8AI.DratefenGroupBox()
        Me.numIN8inizioScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN8inizioScala = New System.Windows.Forms.Label()
        Me.numIN8fineScala = New System.Windows.Forms.NumericUpDown()
        Me.lblIN8fineScala = New System.Windows.Forms.Label()
        Me.numIN8low = New System.Windows.Forms.NumericUpDown()
        Me.numIN8high = New System.Windows.Forms.NumericUpDown()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.cmbMBon = New System.Windows.Forms.ComboBox()
        Me.DratefenGroupBoxProtocol = New EasyZC8AI.DratefenGroupBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.NumericUpDownModbusNewAddr = New System.Windows.Forms.NumericUpDown()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.ComboBoxNewBaud = New System.Windows.Forms.ComboBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.ComboBoxNewParity = New System.Windows.Forms.ComboBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.NumericUpDownModbusDelayResponse = New System.Windows.Forms.NumericUpDown()
        Me.Btn_InviaCfg = New System.Windows.Forms.Button()
        Me.btnSendStrum = New System.Windows.Forms.Button()
        Me.pBar3 = New System.Windows.Forms.ProgressBar()
        Me.btnChangeCfg = New System.Windows.Forms.Button()
        Me.btnSaveCfgFile = New System.Windows.Forms.Button()
        Me.ButtonTornaMenuCfg = New System.Windows.Forms.Button()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.numAddrSendMult = New System.Windows.Forms.NumericUpDown()
        Me.btnSendMultipleStrum = New System.Windows.Forms.Button()
        Me.btn_sendClone = New System.Windows.Forms.Button()
        Me.pBarMult = New System.Windows.Forms.ProgressBar()
        Me.lblTestIN1 = New System.Windows.Forms.Label()
        Me.txtIN1 = New System.Windows.Forms.TextBox()
        Me.pbIN1fault = New System.Windows.Forms.PictureBox()
        Me.lblTestIN2 = New System.Windows.Forms.Label()
        Me.txtIN2 = New System.Windows.Forms.TextBox()
        Me.pbIN2fault = New System.Windows.Forms.PictureBox()
        Me.lblTestIN3 = New System.Windows.Forms.Label()
        Me.txtIN3 = New System.Windows.Forms.TextBox()
        Me.pbIN3fault = New System.Windows.Forms.PictureBox()
        Me.lblTestIN4 = New System.Windows.Forms.Label()
        Me.txtIN4 = New System.Windows.Forms.TextBox()
        Me.pbIN4fault = New System.Windows.Forms.PictureBox()
        Me.lblTestIN5 = New System.Windows.Forms.Label()
        Me.txtIN5 = New System.Windows.Forms.TextBox()
        Me.pbIN5fault = New System.Windows.Forms.PictureBox()
        Me.lblTestIN6 = New System.Windows.Forms.Label()
        Me.txtIN6 = New System.Windows.Forms.TextBox()
        Me.pbIN6fault = New System.Windows.Forms.PictureBox()
        Me.lblTestIN7 = New System.Windows.Forms.Label()
        Me.txtIN7 = New System.Windows.Forms.TextBox()
        Me.pbIN7fault = New System.Windows.Forms.PictureBox()
        Me.lblTestIN8 = New System.Windows.Forms.Label()
        Me.txtIN8 = New System.Windows.Forms.TextBox()
        Me.pbIN8fault = New System.Windows.Forms.PictureBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.pbErrInt = New System.Windows.Forms.PictureBox()
        Me.pBarReading = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1})
        Me.HelpToolStripMenuItem1.Text = "Help"
        Me.tabControl.Controls.Add(Me.TabPage35)
        Me.tabControl.Controls.Add(Me.TabPage30)
        Me.tabControl.Controls.Add(Me.TabPage31)
        Me.tabControl.Controls.Add(Me.TabPage27)
        Me.tabControl.Controls.Add(Me.TabPage28)
        Me.tabControl.Controls.Add(Me.TabPage2)
        Me.tabControl.Controls.Add(Me.TabPage3)
        Me.tabControl.Controls.Add(Me.TabPage4)
        Me.tabControl.Controls.Add(Me.TabPage5)
        Me.tabControl.Controls.Add(Me.TabPage9)
        Me.tabControl.Controls.Add(Me.TabPage29)
        Me.tabControl.Controls.Add(Me.TabPage26)
        Me.tabControl.Controls.Add(Me.TabPage10)
        Me.tabControl.Controls.Add(Me.TabPage33)
        Me.tabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage35.Controls.Add(Me.Label123)
        Me.TabPage35.Text = "Start"
        Me.Label123.Location = New System.Drawing.Point(20, 20)
        Me.Label123.Size = New System.Drawing.Size(560, 40)
        Me.Label123.Text = "EasyZC8AI: configuration of the eight-input analog instrument. Click the page to begin."
        Me.TabPage30.Controls.Add(Me.Label109)
        Me.TabPage30.Controls.Add(Me.cmbModbusCom)
        Me.TabPage30.Controls.Add(Me.btnRicercaAut)
        Me.TabPage30.Controls.Add(Me.btnOffline)
        Me.TabPage30.Controls.Add(Me.DratefenGroupBox18)
        Me.TabPage30.Text = "Connection"
        Me.Label109.Location = New System.Drawing.Point(20, 23)
        Me.Label109.Text = "Port"
        Me.cmbModbusCom.Location = New System.Drawing.Point(120, 20)
        Me.btnRicercaAut.Location = New System.Drawing.Point(20, 60)
        Me.btnRicercaAut.Size = New System.Drawing.Size(150, 25)
        Me.btnRicercaAut.Text = "Automatic search"
        Me.btnOffline.Location = New System.Drawing.Point(190, 60)
        Me.btnOffline.Size = New System.Drawing.Size(150, 25)
        Me.btnOffline.Text = "Offline"
        Me.DratefenGroupBox18.Controls.Add(Me.Label110)
        Me.DratefenGroupBox18.Controls.Add(Me.cmbModbusBaud)
        Me.DratefenGroupBox18.Controls.Add(Me.Label111)
        Me.DratefenGroupBox18.Controls.Add(Me.cmbModbusParity)
        Me.DratefenGroupBox18.Controls.Add(Me.Label112)
        Me.DratefenGroupBox18.Controls.Add(Me.numModbusAddr)
        Me.DratefenGroupBox18.Controls.Add(Me.btnRicercaMan)
        Me.DratefenGroupBox18.Location = New System.Drawing.Point(20, 100)
        Me.DratefenGroupBox18.Size = New System.Drawing.Size(320, 150)
        Me.DratefenGroupBox18.Text = "Manual search"
        Me.Label110.Location = New System.Drawing.Point(10, 28)
        Me.Label110.Text = "Baud"
        Me.cmbModbusBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusBaud.Items.AddRange(New Object() {"4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbModbusBaud.Location = New System.Drawing.Point(110, 25)
        Me.Label111.Location = New System.Drawing.Point(10, 58)
        Me.Label111.Text = "Parity"
        Me.cmbModbusParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusParity.Items.AddRange(New Object() {"None", "Even", "Odd"})
        Me.cmbModbusParity.Location = New System.Drawing.Point(110, 55)
        Me.Label112.Location = New System.Drawing.Point(10, 88)
        Me.Label112.Text = "Address"
        Me.numModbusAddr.Maximum = 247
        Me.numModbusAddr.Minimum = 1
        Me.numModbusAddr.Value = 1
        Me.numModbusAddr.Location = New System.Drawing.Point(110, 85)
        Me.btnRicercaMan.Location = New System.Drawing.Point(110, 115)
        Me.btnRicercaMan.Text = "Search"
        Me.TabPage31.Controls.Add(Me.Label106)
        Me.TabPage31.Controls.Add(Me.pBarRicercaAut)
        Me.TabPage31.Controls.Add(Me.btnStopRicAut)
        Me.TabPage31.Text = "Search"
        Me.Label106.Location = New System.Drawing.Point(20, 20)
        Me.Label106.Size = New System.Drawing.Size(400, 23)
        Me.Label106.Text = "Searching the instrument on the chosen port..."
        Me.pBarRicercaAut.Maximum = 247
        Me.pBarRicercaAut.Location = New System.Drawing.Point(20, 50)
        Me.pBarRicercaAut.Size = New System.Drawing.Size(400, 23)
        Me.btnStopRicAut.Location = New System.Drawing.Point(20, 90)
        Me.btnStopRicAut.Text = "Stop"
        Me.TabPage27.Controls.Add(Me.btnNuovaCfg)
        Me.TabPage27.Controls.Add(Me.btnModCfg)
        Me.TabPage27.Controls.Add(Me.btnTestCfg)
        Me.TabPage27.Text = "Menu"
        Me.btnNuovaCfg.Location = New System.Drawing.Point(20, 20)
        Me.btnNuovaCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnNuovaCfg.Text = "New configuration"
        Me.btnModCfg.Location = New System.Drawing.Point(20, 60)
        Me.btnModCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnModCfg.Text = "Modify configuration"
        Me.btnTestCfg.Location = New System.Drawing.Point(20, 100)
        Me.btnTestCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnTestCfg.Text = "Test"
        Me.TabPage28.Controls.Add(Me.btnLoadStrum)
        Me.TabPage28.Controls.Add(Me.btnLoadFile)
        Me.TabPage28.Controls.Add(Me.pBar2)
        Me.TabPage28.Text = "Load"
        Me.btnLoadStrum.Location = New System.Drawing.Point(20, 20)
        Me.btnLoadStrum.Size = New System.Drawing.Size(200, 30)
        Me.btnLoadStrum.Text = "Load from instrument"
        Me.btnLoadFile.Location = New System.Drawing.Point(20, 60)
        Me.btnLoadFile.Size = New System.Drawing.Size(200, 30)
        Me.btnLoadFile.Text = "Load from file"
        Me.pBar2.Maximum = 2
        Me.pBar2.Location = New System.Drawing.Point(20, 100)
        Me.pBar2.Size = New System.Drawing.Size(200, 23)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.cmbIN1tipo)
        Me.TabPage2.Controls.Add(Me.gbIN1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.cmbIN2tipo)
        Me.TabPage2.Controls.Add(Me.gbIN2)
        Me.TabPage2.Text = "IN1 - IN2"
        Me.Label4.Location = New System.Drawing.Point(20, 83)
        Me.Label4.Text = "Scale start"
        Me.Label11.Location = New System.Drawing.Point(20, 113)
        Me.Label11.Text = "Scale end"
        Me.Label12.Location = New System.Drawing.Point(20, 143)
        Me.Label12.Text = "Value at start"
        Me.Label15.Location = New System.Drawing.Point(20, 173)
        Me.Label15.Text = "Value at end"
        Me.Label1.Location = New System.Drawing.Point(130, 20)
        Me.Label1.Text = "IN1"
        Me.cmbIN1tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN1tipo.Items.AddRange(New Object() {"V", "mA"})
        Me.cmbIN1tipo.Location = New System.Drawing.Point(130, 40)
        Me.gbIN1.Controls.Add(Me.numIN1inizioScala)
        Me.gbIN1.Controls.Add(Me.lblIN1inizioScala)
        Me.gbIN1.Controls.Add(Me.numIN1fineScala)
        Me.gbIN1.Controls.Add(Me.lblIN1fineScala)
        Me.gbIN1.Controls.Add(Me.numIN1low)
        Me.gbIN1.Controls.Add(Me.numIN1convHigh)
        Me.gbIN1.Location = New System.Drawing.Point(130, 60)
        Me.gbIN1.Size = New System.Drawing.Size(200, 140)
        Me.numIN1inizioScala.DecimalPlaces = 3
        Me.numIN1inizioScala.Location = New System.Drawing.Point(10, 20)
        Me.lblIN1inizioScala.Location = New System.Drawing.Point(135, 23)
        Me.lblIN1inizioScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN1fineScala.DecimalPlaces = 3
        Me.numIN1fineScala.Location = New System.Drawing.Point(10, 50)
        Me.lblIN1fineScala.Location = New System.Drawing.Point(135, 53)
        Me.lblIN1fineScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN1low.Maximum = 32767
        Me.numIN1low.Minimum = -32768
        Me.numIN1low.Location = New System.Drawing.Point(10, 80)
        Me.numIN1convHigh.Maximum = 32767
        Me.numIN1convHigh.Minimum = -32768
        Me.numIN1convHigh.Location = New System.Drawing.Point(10, 110)
        Me.Label2.Location = New System.Drawing.Point(350, 20)
        Me.Label2.Text = "IN2"
        Me.cmbIN2tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN2tipo.Items.AddRange(New Object() {"V", "mA"})
        Me.cmbIN2tipo.Location = New System.Drawing.Point(350, 40)
        Me.gbIN2.Controls.Add(Me.numIN2inizioScala)
        Me.gbIN2.Controls.Add(Me.lblIN2inizioScala)
        Me.gbIN2.Controls.Add(Me.numIN2fineScala)
        Me.gbIN2.Controls.Add(Me.lblIN2fineScala)
        Me.gbIN2.Controls.Add(Me.numIN2low)
        Me.gbIN2.Controls.Add(Me.numIN2high)
        Me.gbIN2.Location = New System.Drawing.Point(350, 60)
        Me.gbIN2.Size = New System.Drawing.Size(200, 140)
        Me.numIN2inizioScala.DecimalPlaces = 3
        Me.numIN2inizioScala.Location = New System.Drawing.Point(10, 20)
        Me.lblIN2inizioScala.Location = New System.Drawing.Point(135, 23)
        Me.lblIN2inizioScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN2fineScala.DecimalPlaces = 3
        Me.numIN2fineScala.Location = New System.Drawing.Point(10, 50)
        Me.lblIN2fineScala.Location = New System.Drawing.Point(135, 53)
        Me.lblIN2fineScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN2low.Maximum = 32767
        Me.numIN2low.Minimum = -32768
        Me.numIN2low.Location = New System.Drawing.Point(10, 80)
        Me.numIN2high.Maximum = 32767
        Me.numIN2high.Minimum = -32768
        Me.numIN2high.Location = New System.Drawing.Point(10, 110)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.Label54)
        Me.TabPage3.Controls.Add(Me.Label57)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.cmbIN3tipo)
        Me.TabPage3.Controls.Add(Me.gbIN3)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.cmbIN4tipo)
        Me.TabPage3.Controls.Add(Me.gbIN4)
        Me.TabPage3.Text = "IN3 - IN4"
        Me.Label43.Location = New System.Drawing.Point(20, 83)
        Me.Label43.Text = "Scale start"
        Me.Label48.Location = New System.Drawing.Point(20, 113)
        Me.Label48.Text = "Scale end"
        Me.Label54.Location = New System.Drawing.Point(20, 143)
        Me.Label54.Text = "Value at start"
        Me.Label57.Location = New System.Drawing.Point(20, 173)
        Me.Label57.Text = "Value at end"
        Me.Label40.Location = New System.Drawing.Point(130, 20)
        Me.Label40.Text = "IN3"
        Me.cmbIN3tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN3tipo.Items.AddRange(New Object() {"V", "mA"})
        Me.cmbIN3tipo.Location = New System.Drawing.Point(130, 40)
        Me.gbIN3.Controls.Add(Me.numIN3inizioScala)
        Me.gbIN3.Controls.Add(Me.lblIN3inizioScala)
        Me.gbIN3.Controls.Add(Me.numIN3fineScala)
        Me.gbIN3.Controls.Add(Me.lblIN3fineScala)
        Me.gbIN3.Controls.Add(Me.numIN3low)
        Me.gbIN3.Controls.Add(Me.numIN3high)
        Me.gbIN3.Location = New System.Drawing.Point(130, 60)
        Me.gbIN3.Size = New System.Drawing.Size(200, 140)
        Me.numIN3inizioScala.DecimalPlaces = 3
        Me.numIN3inizioScala.Location = New System.Drawing.Point(10, 20)
        Me.lblIN3inizioScala.Location = New System.Drawing.Point(135, 23)
        Me.lblIN3inizioScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN3fineScala.DecimalPlaces = 3
        Me.numIN3fineScala.Location = New System.Drawing.Point(10, 50)
        Me.lblIN3fineScala.Location = New System.Drawing.Point(135, 53)
        Me.lblIN3fineScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN3low.Maximum = 32767
        Me.numIN3low.Minimum = -32768
        Me.numIN3low.Location = New System.Drawing.Point(10, 80)
        Me.numIN3high.Maximum = 32767
        Me.numIN3high.Minimum = -32768
        Me.numIN3high.Location = New System.Drawing.Point(10, 110)
        Me.Label41.Location = New System.Drawing.Point(350, 20)
        Me.Label41.Text = "IN4"
        Me.cmbIN4tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN4tipo.Items.AddRange(New Object() {"V", "mA"})
        Me.cmbIN4tipo.Location = New System.Drawing.Point(350, 40)
        Me.gbIN4.Controls.Add(Me.numIN4inizioScala)
        Me.gbIN4.Controls.Add(Me.lblIN4inizioScala)
        Me.gbIN4.Controls.Add(Me.numIN4fineScala)
        Me.gbIN4.Controls.Add(Me.lblIN4fineScala)
        Me.gbIN4.Controls.Add(Me.numIN4low)
        Me.gbIN4.Controls.Add(Me.numIN4high)
        Me.gbIN4.Location = New System.Drawing.Point(350, 60)
        Me.gbIN4.Size = New System.Drawing.Size(200, 140)
        Me.numIN4inizioScala.DecimalPlaces = 3
        Me.numIN4inizioScala.Location = New System.Drawing.Point(10, 20)
        Me.lblIN4inizioScala.Location = New System.Drawing.Point(135, 23)
        Me.lblIN4inizioScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN4fineScala.DecimalPlaces = 3
        Me.numIN4fineScala.Location = New System.Drawing.Point(10, 50)
        Me.lblIN4fineScala.Location = New System.Drawing.Point(135, 53)
        Me.lblIN4fineScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN4low.Maximum = 32767
        Me.numIN4low.Minimum = -32768
        Me.numIN4low.Location = New System.Drawing.Point(10, 80)
        Me.numIN4high.Maximum = 32767
        Me.numIN4high.Minimum = -32768
        Me.numIN4high.Location = New System.Drawing.Point(10, 110)
        Me.TabPage4.Controls.Add(Me.Label64)
        Me.TabPage4.Controls.Add(Me.Label65)
        Me.TabPage4.Controls.Add(Me.Label66)
        Me.TabPage4.Controls.Add(Me.Label67)
        Me.TabPage4.Controls.Add(Me.Label58)
        Me.TabPage4.Controls.Add(Me.cmbIN5tipo)
        Me.TabPage4.Controls.Add(Me.gbIN5)
        Me.TabPage4.Controls.Add(Me.Label63)
        Me.TabPage4.Controls.Add(Me.cmbIN6tipo)
        Me.TabPage4.Controls.Add(Me.gbIN6)
        Me.TabPage4.Text = "IN5 - IN6"
        Me.Label64.Location = New System.Drawing.Point(20, 83)
        Me.Label64.Text = "Scale start"
        Me.Label65.Location = New System.Drawing.Point(20, 113)
        Me.Label65.Text = "Scale end"
        Me.Label66.Location = New System.Drawing.Point(20, 143)
        Me.Label66.Text = "Value at start"
        Me.Label67.Location = New System.Drawing.Point(20, 173)
        Me.Label67.Text = "Value at end"
        Me.Label58.Location = New System.Drawing.Point(130, 20)
        Me.Label58.Text = "IN5"
        Me.cmbIN5tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN5tipo.Items.AddRange(New Object() {"V", "mA"})
        Me.cmbIN5tipo.Location = New System.Drawing.Point(130, 40)
        Me.gbIN5.Controls.Add(Me.numIN5inizioScala)
        Me.gbIN5.Controls.Add(Me.lblIN5inizioScala)
        Me.gbIN5.Controls.Add(Me.numIN5fineScala)
        Me.gbIN5.Controls.Add(Me.lblIN5fineScala)
        Me.gbIN5.Controls.Add(Me.numIN5low)
        Me.gbIN5.Controls.Add(Me.numIN5high)
        Me.gbIN5.Location = New System.Drawing.Point(130, 60)
        Me.gbIN5.Size = New System.Drawing.Size(200, 140)
        Me.numIN5inizioScala.DecimalPlaces = 3
        Me.numIN5inizioScala.Location = New System.Drawing.Point(10, 20)
        Me.lblIN5inizioScala.Location = New System.Drawing.Point(135, 23)
        Me.lblIN5inizioScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN5fineScala.DecimalPlaces = 3
        Me.numIN5fineScala.Location = New System.Drawing.Point(10, 50)
        Me.lblIN5fineScala.Location = New System.Drawing.Point(135, 53)
        Me.lblIN5fineScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN5low.Maximum = 32767
        Me.numIN5low.Minimum = -32768
        Me.numIN5low.Location = New System.Drawing.Point(10, 80)
        Me.numIN5high.Maximum = 32767
        Me.numIN5high.Minimum = -32768
        Me.numIN5high.Location = New System.Drawing.Point(10, 110)
        Me.Label63.Location = New System.Drawing.Point(350, 20)
        Me.Label63.Text = "IN6"
        Me.cmbIN6tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN6tipo.Items.AddRange(New Object() {"V", "mA"})
        Me.cmbIN6tipo.Location = New System.Drawing.Point(350, 40)
        Me.gbIN6.Controls.Add(Me.numIN6inizioScala)
        Me.gbIN6.Controls.Add(Me.lblIN6inizioScala)
        Me.gbIN6.Controls.Add(Me.numIN6fineScala)
        Me.gbIN6.Controls.Add(Me.lblIN6fineScala)
        Me.gbIN6.Controls.Add(Me.numIN6low)
        Me.gbIN6.Controls.Add(Me.numIN6high)
        Me.gbIN6.Location = New System.Drawing.Point(350, 60)
        Me.gbIN6.Size = New System.Drawing.Size(200, 140)
        Me.numIN6inizioScala.DecimalPlaces = 3
        Me.numIN6inizioScala.Location = New System.Drawing.Point(10, 20)
        Me.lblIN6inizioScala.Location = New System.Drawing.Point(135, 23)
        Me.lblIN6inizioScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN6fineScala.DecimalPlaces = 3
        Me.numIN6fineScala.Location = New System.Drawing.Point(10, 50)
        Me.lblIN6fineScala.Location = New System.Drawing.Point(135, 53)
        Me.lblIN6fineScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN6low.Maximum = 32767
        Me.numIN6low.Minimum = -32768
        Me.numIN6low.Location = New System.Drawing.Point(10, 80)
        Me.numIN6high.Maximum = 32767
        Me.numIN6high.Minimum = -32768
        Me.numIN6high.Location = New System.Drawing.Point(10, 110)
        Me.TabPage5.Controls.Add(Me.Label71)
        Me.TabPage5.Controls.Add(Me.Label72)
        Me.TabPage5.Controls.Add(Me.Label73)
        Me.TabPage5.Controls.Add(Me.Label74)
        Me.TabPage5.Controls.Add(Me.Label68)
        Me.TabPage5.Controls.Add(Me.cmbIN7tipo)
        Me.TabPage5.Controls.Add(Me.gbIN7)
        Me.TabPage5.Controls.Add(Me.Label70)
        Me.TabPage5.Controls.Add(Me.cmbIN8tipo)
        Me.TabPage5.Controls.Add(Me.gbIN8)
        Me.TabPage5.Text = "IN7 - IN8"
        Me.Label71.Location = New System.Drawing.Point(20, 83)
        Me.Label71.Text = "Scale start"
        Me.Label72.Location = New System.Drawing.Point(20, 113)
        Me.Label72.Text = "Scale end"
        Me.Label73.Location = New System.Drawing.Point(20, 143)
        Me.Label73.Text = "Value at start"
        Me.Label74.Location = New System.Drawing.Point(20, 173)
        Me.Label74.Text = "Value at end"
        Me.Label68.Location = New System.Drawing.Point(130, 20)
        Me.Label68.Text = "IN7"
        Me.cmbIN7tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN7tipo.Items.AddRange(New Object() {"V", "mA"})
        Me.cmbIN7tipo.Location = New System.Drawing.Point(130, 40)
        Me.gbIN7.Controls.Add(Me.numIN7inizioScala)
        Me.gbIN7.Controls.Add(Me.lblIN7inizioScala)
        Me.gbIN7.Controls.Add(Me.numIN7fineScala)
        Me.gbIN7.Controls.Add(Me.lblIN7fineScala)
        Me.gbIN7.Controls.Add(Me.numIN7low)
        Me.gbIN7.Controls.Add(Me.numIN7high)
        Me.gbIN7.Location = New System.Drawing.Point(130, 60)
        Me.gbIN7.Size = New System.Drawing.Size(200, 140)
        Me.numIN7inizioScala.DecimalPlaces = 3
        Me.numIN7inizioScala.Location = New System.Drawing.Point(10, 20)
        Me.lblIN7inizioScala.Location = New System.Drawing.Point(135, 23)
        Me.lblIN7inizioScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN7fineScala.DecimalPlaces = 3
        Me.numIN7fineScala.Location = New System.Drawing.Point(10, 50)
        Me.lblIN7fineScala.Location = New System.Drawing.Point(135, 53)
        Me.lblIN7fineScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN7low.Maximum = 32767
        Me.numIN7low.Minimum = -32768
        Me.numIN7low.Location = New System.Drawing.Point(10, 80)
        Me.numIN7high.Maximum = 32767
        Me.numIN7high.Minimum = -32768
        Me.numIN7high.Location = New System.Drawing.Point(10, 110)
        Me.Label70.Location = New System.Drawing.Point(350, 20)
        Me.Label70.Text = "IN8"
        Me.cmbIN8tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN8tipo.Items.AddRange(New Object() {"V", "mA"})
        Me.cmbIN8tipo.Location = New System.Drawing.Point(350, 40)
        Me.gbIN8.Controls.Add(Me.numIN8inizioScala)
        Me.gbIN8.Controls.Add(Me.lblIN8inizioScala)
        Me.gbIN8.Controls.Add(Me.numIN8fineScala)
        Me.gbIN8.Controls.Add(Me.lblIN8fineScala)
        Me.gbIN8.Controls.Add(Me.numIN8low)
        Me.gbIN8.Controls.Add(Me.numIN8high)
        Me.gbIN8.Location = New System.Drawing.Point(350, 60)
        Me.gbIN8.Size = New System.Drawing.Size(200, 140)
        Me.numIN8inizioScala.DecimalPlaces = 3
        Me.numIN8inizioScala.Location = New System.Drawing.Point(10, 20)
        Me.lblIN8inizioScala.Location = New System.Drawing.Point(135, 23)
        Me.lblIN8inizioScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN8fineScala.DecimalPlaces = 3
        Me.numIN8fineScala.Location = New System.Drawing.Point(10, 50)
        Me.lblIN8fineScala.Location = New System.Drawing.Point(135, 53)
        Me.lblIN8fineScala.Size = New System.Drawing.Size(40, 20)
        Me.numIN8low.Maximum = 32767
        Me.numIN8low.Minimum = -32768
        Me.numIN8low.Location = New System.Drawing.Point(10, 80)
        Me.numIN8high.Maximum = 32767
        Me.numIN8high.Minimum = -32768
        Me.numIN8high.Location = New System.Drawing.Point(10, 110)
        Me.TabPage9.Controls.Add(Me.Label148)
        Me.TabPage9.Controls.Add(Me.cmbMBon)
        Me.TabPage9.Controls.Add(Me.DratefenGroupBoxProtocol)
        Me.TabPage9.Controls.Add(Me.Btn_InviaCfg)
        Me.TabPage9.Text = "Protocol"
        Me.Label148.Location = New System.Drawing.Point(20, 23)
        Me.Label148.Size = New System.Drawing.Size(120, 23)
        Me.Label148.Text = "Change protocol"
        Me.cmbMBon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBon.Items.AddRange(New Object() {"Off", "On"})
        Me.cmbMBon.Location = New System.Drawing.Point(150, 20)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label133)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.NumericUpDownModbusNewAddr)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label138)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.ComboBoxNewBaud)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label139)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.ComboBoxNewParity)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label119)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.NumericUpDownModbusDelayResponse)
        Me.DratefenGroupBoxProtocol.Location = New System.Drawing.Point(20, 55)
        Me.DratefenGroupBoxProtocol.Size = New System.Drawing.Size(320, 150)
        Me.DratefenGroupBoxProtocol.Text = "Protocol"
        Me.Label133.Location = New System.Drawing.Point(10, 28)
        Me.Label133.Size = New System.Drawing.Size(130, 23)
        Me.Label133.Text = "New address"
        Me.NumericUpDownModbusNewAddr.Maximum = 247
        Me.NumericUpDownModbusNewAddr.Minimum = 1
        Me.NumericUpDownModbusNewAddr.Value = 1
        Me.NumericUpDownModbusNewAddr.Location = New System.Drawing.Point(150, 25)
        Me.Label138.Location = New System.Drawing.Point(10, 58)
        Me.Label138.Size = New System.Drawing.Size(130, 23)
        Me.Label138.Text = "Baud"
        Me.ComboBoxNewBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewBaud.Items.AddRange(New Object() {"4800", "9600", "19200", "38400", "57600", "115200"})
        Me.ComboBoxNewBaud.Location = New System.Drawing.Point(150, 55)
        Me.Label139.Location = New System.Drawing.Point(10, 88)
        Me.Label139.Size = New System.Drawing.Size(130, 23)
        Me.Label139.Text = "Parity"
        Me.ComboBoxNewParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewParity.Items.AddRange(New Object() {"None", "Even", "Odd"})
        Me.ComboBoxNewParity.Location = New System.Drawing.Point(150, 85)
        Me.Label119.Location = New System.Drawing.Point(10, 118)
        Me.Label119.Size = New System.Drawing.Size(130, 23)
        Me.Label119.Text = "Response delay (ms)"
        Me.NumericUpDownModbusDelayResponse.Location = New System.Drawing.Point(150, 115)
        Me.Btn_InviaCfg.Location = New System.Drawing.Point(20, 220)
        Me.Btn_InviaCfg.Size = New System.Drawing.Size(200, 30)
        Me.Btn_InviaCfg.Text = "Send configuration"
        Me.TabPage29.Controls.Add(Me.btnSendStrum)
        Me.TabPage29.Controls.Add(Me.pBar3)
        Me.TabPage29.Controls.Add(Me.btnChangeCfg)
        Me.TabPage29.Text = "Send"
        Me.btnSendStrum.Location = New System.Drawing.Point(20, 20)
        Me.btnSendStrum.Size = New System.Drawing.Size(200, 30)
        Me.btnSendStrum.Text = "Send to instrument"
        Me.pBar3.Maximum = 2
        Me.pBar3.Location = New System.Drawing.Point(20, 60)
        Me.pBar3.Size = New System.Drawing.Size(200, 23)
        Me.btnChangeCfg.Location = New System.Drawing.Point(20, 100)
        Me.btnChangeCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnChangeCfg.Text = "Change"
        Me.TabPage26.Controls.Add(Me.btnSaveCfgFile)
        Me.TabPage26.Controls.Add(Me.ButtonTornaMenuCfg)
        Me.TabPage26.Text = "End"
        Me.btnSaveCfgFile.Location = New System.Drawing.Point(20, 20)
        Me.btnSaveCfgFile.Size = New System.Drawing.Size(200, 30)
        Me.btnSaveCfgFile.Text = "Save to file"
        Me.ButtonTornaMenuCfg.Location = New System.Drawing.Point(20, 60)
        Me.ButtonTornaMenuCfg.Size = New System.Drawing.Size(200, 30)
        Me.ButtonTornaMenuCfg.Text = "Back to menu"
        Me.TabPage10.Controls.Add(Me.Label162)
        Me.TabPage10.Controls.Add(Me.numAddrSendMult)
        Me.TabPage10.Controls.Add(Me.btnSendMultipleStrum)
        Me.TabPage10.Controls.Add(Me.btn_sendClone)
        Me.TabPage10.Controls.Add(Me.pBarMult)
        Me.TabPage10.Text = "Several instruments"
        Me.Label162.Location = New System.Drawing.Point(20, 23)
        Me.Label162.Size = New System.Drawing.Size(150, 23)
        Me.Label162.Text = "Last or clone address"
        Me.numAddrSendMult.Maximum = 247
        Me.numAddrSendMult.Minimum = 1
        Me.numAddrSendMult.Value = 1
        Me.numAddrSendMult.Location = New System.Drawing.Point(180, 20)
        Me.btnSendMultipleStrum.Location = New System.Drawing.Point(20, 60)
        Me.btnSendMultipleStrum.Size = New System.Drawing.Size(300, 30)
        Me.btnSendMultipleStrum.Text = "Send from the connection address"
        Me.btn_sendClone.Location = New System.Drawing.Point(20, 100)
        Me.btn_sendClone.Size = New System.Drawing.Size(300, 30)
        Me.btn_sendClone.Text = "Clone to this address"
        Me.pBarMult.Location = New System.Drawing.Point(20, 140)
        Me.pBarMult.Size = New System.Drawing.Size(300, 23)
        Me.TabPage33.Controls.Add(Me.lblTestIN1)
        Me.TabPage33.Controls.Add(Me.txtIN1)
        Me.TabPage33.Controls.Add(Me.pbIN1fault)
        Me.TabPage33.Controls.Add(Me.lblTestIN2)
        Me.TabPage33.Controls.Add(Me.txtIN2)
        Me.TabPage33.Controls.Add(Me.pbIN2fault)
        Me.TabPage33.Controls.Add(Me.lblTestIN3)
        Me.TabPage33.Controls.Add(Me.txtIN3)
        Me.TabPage33.Controls.Add(Me.pbIN3fault)
        Me.TabPage33.Controls.Add(Me.lblTestIN4)
        Me.TabPage33.Controls.Add(Me.txtIN4)
        Me.TabPage33.Controls.Add(Me.pbIN4fault)
        Me.TabPage33.Controls.Add(Me.lblTestIN5)
        Me.TabPage33.Controls.Add(Me.txtIN5)
        Me.TabPage33.Controls.Add(Me.pbIN5fault)
        Me.TabPage33.Controls.Add(Me.lblTestIN6)
        Me.TabPage33.Controls.Add(Me.txtIN6)
        Me.TabPage33.Controls.Add(Me.pbIN6fault)
        Me.TabPage33.Controls.Add(Me.lblTestIN7)
        Me.TabPage33.Controls.Add(Me.txtIN7)
        Me.TabPage33.Controls.Add(Me.pbIN7fault)
        Me.TabPage33.Controls.Add(Me.lblTestIN8)
        Me.TabPage33.Controls.Add(Me.txtIN8)
        Me.TabPage33.Controls.Add(Me.pbIN8fault)
        Me.TabPage33.Controls.Add(Me.Label47)
        Me.TabPage33.Controls.Add(Me.pbErrInt)
        Me.TabPage33.Controls.Add(Me.pBarReading)
        Me.TabPage33.Text = "Test"
        Me.lblTestIN1.Location = New System.Drawing.Point(20, 23)
        Me.lblTestIN1.Size = New System.Drawing.Size(60, 20)
        Me.lblTestIN1.Text = "IN1"
        Me.txtIN1.Location = New System.Drawing.Point(80, 20)
        Me.pbIN1fault.BackColor = System.Drawing.Color.Red
        Me.pbIN1fault.Visible = False
        Me.pbIN1fault.Location = New System.Drawing.Point(190, 20)
        Me.pbIN1fault.Size = New System.Drawing.Size(20, 20)
        Me.lblTestIN2.Location = New System.Drawing.Point(20, 48)
        Me.lblTestIN2.Size = New System.Drawing.Size(60, 20)
        Me.lblTestIN2.Text = "IN2"
        Me.txtIN2.Location = New System.Drawing.Point(80, 45)
        Me.pbIN2fault.BackColor = System.Drawing.Color.Red
        Me.pbIN2fault.Visible = False
        Me.pbIN2fault.Location = New System.Drawing.Point(190, 45)
        Me.pbIN2fault.Size = New System.Drawing.Size(20, 20)
        Me.lblTestIN3.Location = New System.Drawing.Point(20, 73)
        Me.lblTestIN3.Size = New System.Drawing.Size(60, 20)
        Me.lblTestIN3.Text = "IN3"
        Me.txtIN3.Location = New System.Drawing.Point(80, 70)
        Me.pbIN3fault.BackColor = System.Drawing.Color.Red
        Me.pbIN3fault.Visible = False
        Me.pbIN3fault.Location = New System.Drawing.Point(190, 70)
        Me.pbIN3fault.Size = New System.Drawing.Size(20, 20)
        Me.lblTestIN4.Location = New System.Drawing.Point(20, 98)
        Me.lblTestIN4.Size = New System.Drawing.Size(60, 20)
        Me.lblTestIN4.Text = "IN4"
        Me.txtIN4.Location = New System.Drawing.Point(80, 95)
        Me.pbIN4fault.BackColor = System.Drawing.Color.Red
        Me.pbIN4fault.Visible = False
        Me.pbIN4fault.Location = New System.Drawing.Point(190, 95)
        Me.pbIN4fault.Size = New System.Drawing.Size(20, 20)
        Me.lblTestIN5.Location = New System.Drawing.Point(20, 123)
        Me.lblTestIN5.Size = New System.Drawing.Size(60, 20)
        Me.lblTestIN5.Text = "IN5"
        Me.txtIN5.Location = New System.Drawing.Point(80, 120)
        Me.pbIN5fault.BackColor = System.Drawing.Color.Red
        Me.pbIN5fault.Visible = False
        Me.pbIN5fault.Location = New System.Drawing.Point(190, 120)
        Me.pbIN5fault.Size = New System.Drawing.Size(20, 20)
        Me.lblTestIN6.Location = New System.Drawing.Point(20, 148)
        Me.lblTestIN6.Size = New System.Drawing.Size(60, 20)
        Me.lblTestIN6.Text = "IN6"
        Me.txtIN6.Location = New System.Drawing.Point(80, 145)
        Me.pbIN6fault.BackColor = System.Drawing.Color.Red
        Me.pbIN6fault.Visible = False
        Me.pbIN6fault.Location = New System.Drawing.Point(190, 145)
        Me.pbIN6fault.Size = New System.Drawing.Size(20, 20)
        Me.lblTestIN7.Location = New System.Drawing.Point(20, 173)
        Me.lblTestIN7.Size = New System.Drawing.Size(60, 20)
        Me.lblTestIN7.Text = "IN7"
        Me.txtIN7.Location = New System.Drawing.Point(80, 170)
        Me.pbIN7fault.BackColor = System.Drawing.Color.Red
        Me.pbIN7fault.Visible = False
        Me.pbIN7fault.Location = New System.Drawing.Point(190, 170)
        Me.pbIN7fault.Size = New System.Drawing.Size(20, 20)
        Me.lblTestIN8.Location = New System.Drawing.Point(20, 198)
        Me.lblTestIN8.Size = New System.Drawing.Size(60, 20)
        Me.lblTestIN8.Text = "IN8"
        Me.txtIN8.Location = New System.Drawing.Point(80, 195)
        Me.pbIN8fault.BackColor = System.Drawing.Color.Red
        Me.pbIN8fault.Visible = False
        Me.pbIN8fault.Location = New System.Drawing.Point(190, 195)
        Me.pbIN8fault.Size = New System.Drawing.Size(20, 20)
        Me.Label47.Location = New System.Drawing.Point(20, 228)
        Me.Label47.Size = New System.Drawing.Size(110, 20)
        Me.Label47.Text = "Internal error"
        Me.pbErrInt.BackColor = System.Drawing.Color.Red
        Me.pbErrInt.Visible = False
        Me.pbErrInt.Location = New System.Drawing.Point(190, 225)
        Me.pbErrInt.Size = New System.Drawing.Size(20, 20)
        Me.pBarReading.Maximum = 1
        Me.pBarReading.Location = New System.Drawing.Point(20, 260)
        Me.pBarReading.Size = New System.Drawing.Size(190, 23)
        Me.ClientSize = New System.Drawing.Size(820, 420)
        Me.Controls.Add(Me.tabControl)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Text = "EasyZC8AI"
    End Sub

End Class
