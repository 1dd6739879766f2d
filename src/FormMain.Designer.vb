Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.TabControlMain = New System.Windows.Forms.TabControl()
        Me.TabPageMain = New System.Windows.Forms.TabPage()
        Me.ButtonSaveFlashCustom = New System.Windows.Forms.Button()
        Me.GroupBoxDeadMan = New System.Windows.Forms.GroupBox()
        Me.ComboBoxDeadMan = New System.Windows.Forms.ComboBox()
        Me.ButtonOpenDirectory = New System.Windows.Forms.Button()
        Me.LabelConnected = New System.Windows.Forms.Label()
        Me.ButtonLoadFlash = New System.Windows.Forms.Button()
        Me.ButtonLoadFile = New System.Windows.Forms.Button()
        Me.ButtonSaveFlash = New System.Windows.Forms.Button()
        Me.ButtonSaveFile = New System.Windows.Forms.Button()
        Me.TextBoxSerial = New System.Windows.Forms.TextBox()
        Me.TextBoxModel = New System.Windows.Forms.TextBox()
        Me.LabelSerial = New System.Windows.Forms.Label()
        Me.LabelModel = New System.Windows.Forms.Label()
        Me.GroupBoxEngine = New System.Windows.Forms.GroupBox()
        Me.ComboBoxEngine = New System.Windows.Forms.ComboBox()
        Me.GroupBoxHydraulic = New System.Windows.Forms.GroupBox()
        Me.ComboBoxHydraulic = New System.Windows.Forms.ComboBox()
        Me.GroupBoxJoystick = New System.Windows.Forms.GroupBox()
        Me.ComboBoxJoystickTipo = New System.Windows.Forms.ComboBox()
        Me.ComboBoxJoystick = New System.Windows.Forms.ComboBox()
        Me.TabPageSettings_J = New System.Windows.Forms.TabPage()
        Me.ButtonSaveJoystick = New System.Windows.Forms.Button()
        Me.CheckBoxFNR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPTO = New System.Windows.Forms.CheckBox()
        Me.GroupBoxSetJoystickFNR = New System.Windows.Forms.GroupBox()
        Me.TextBox_FNR_5 = New System.Windows.Forms.TextBox()
        Me.TextBox_FNR_4 = New System.Windows.Forms.TextBox()
        Me.TextBox_FNR_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_FNR_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_FNR_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_FNR_0 = New System.Windows.Forms.TextBox()
        Me.GroupBoxSetJoystickT = New System.Windows.Forms.GroupBox()
        Me.TextBox_T_5 = New System.Windows.Forms.TextBox()
        Me.TextBox_T_4 = New System.Windows.Forms.TextBox()
        Me.TextBox_T_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_T_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_T_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_T_0 = New System.Windows.Forms.TextBox()
        Me.GroupBoxSetJoystickW = New System.Windows.Forms.GroupBox()
        Me.TextBox_W_5 = New System.Windows.Forms.TextBox()
        Me.TextBox_W_4 = New System.Windows.Forms.TextBox()
        Me.TextBox_W_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_W_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_W_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_W_0 = New System.Windows.Forms.TextBox()
        Me.PictureBoxJoystick = New System.Windows.Forms.PictureBox()
        Me.TabPageSettings_C = New System.Windows.Forms.TabPage()
        Me.TextBoxDecRampaLento = New System.Windows.Forms.TextBox()
        Me.LabelDecRampaLento = New System.Windows.Forms.Label()
        Me.TextBoxDecRampaRapido = New System.Windows.Forms.TextBox()
        Me.LabelDecRampaRapido = New System.Windows.Forms.Label()
        Me.ButtonSaveHydraulic = New System.Windows.Forms.Button()
        Me.GroupBox2B = New System.Windows.Forms.GroupBox()
        Me.TextBox_2B_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_2B_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_2B_0 = New System.Windows.Forms.TextBox()
        Me.GroupBox2A = New System.Windows.Forms.GroupBox()
        Me.TextBox_2A_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_2A_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_2A_0 = New System.Windows.Forms.TextBox()
        Me.GroupBox1B = New System.Windows.Forms.GroupBox()
        Me.TextBox_1B_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_1B_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_1B_0 = New System.Windows.Forms.TextBox()
        Me.GroupBox1A = New System.Windows.Forms.GroupBox()
        Me.TextBox_1A_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_1A_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_1A_0 = New System.Windows.Forms.TextBox()
        Me.PictureBoxCurrents = New System.Windows.Forms.PictureBox()
        Me.TabPageSettings = New System.Windows.Forms.TabPage()
        Me.TextBoxTollJoysticks = New System.Windows.Forms.TextBox()
        Me.LabelTolleranzaJoystick = New System.Windows.Forms.Label()
        Me.ProgressBarLoadFirmware = New System.Windows.Forms.ProgressBar()
        Me.ButtonCaricaFirmware = New System.Windows.Forms.Button()
        Me.TextBoxFile = New System.Windows.Forms.TextBox()
        Me.ButtonFirmware = New System.Windows.Forms.Button()
        Me.TextBoxDelayDeadMan = New System.Windows.Forms.TextBox()
        Me.LabelDelayDeadMan = New System.Windows.Forms.Label()
        Me.ButtonTestMode = New System.Windows.Forms.Button()
        Me.TextBoxAttRidPotenza = New System.Windows.Forms.TextBox()
        Me.LabelAttRidPotenza = New System.Windows.Forms.Label()
        Me.TextBoxDisRidPotenza = New System.Windows.Forms.TextBox()
        Me.LabelDisRidPotenza = New System.Windows.Forms.Label()
        Me.TextBoxDecRPM = New System.Windows.Forms.TextBox()
        Me.LabelDecRPM = New System.Windows.Forms.Label()
        Me.TextBoxIncRPM = New System.Windows.Forms.TextBox()
        Me.LabelIncRPM = New System.Windows.Forms.Label()
        Me.TextBoxPedaleAccMax = New System.Windows.Forms.TextBox()
        Me.LabelPedaleAccMax = New System.Windows.Forms.Label()
        Me.TextBoxPedaleAccMin = New System.Windows.Forms.TextBox()
        Me.LabelPedaleAccMin = New System.Windows.Forms.Label()
        Me.TextBoxSlowMotion_S = New System.Windows.Forms.TextBox()
        Me.LabelSlowMotion_S = New System.Windows.Forms.Label()
        Me.TabPageValues = New System.Windows.Forms.TabPage()
        Me.TextBoxVer = New System.Windows.Forms.TextBox()
        Me.LabelVer = New System.Windows.Forms.Label()
        Me.TextBoxVAssBat = New System.Windows.Forms.TextBox()
        Me.LabelAssBat = New System.Windows.Forms.Label()
        Me.TextBoxVJoystick = New System.Windows.Forms.TextBox()
        Me.LabelVJoystick = New System.Windows.Forms.Label()
        Me.TextBoxVBat = New System.Windows.Forms.TextBox()
        Me.LabelVBat = New System.Windows.Forms.Label()
        Me.GroupBoxAccelerator = New System.Windows.Forms.GroupBox()
        Me.CheckBoxTest_Stacco = New System.Windows.Forms.CheckBox()
        Me.TextBoxAssVStaccoTx = New System.Windows.Forms.TextBox()
        Me.LabelVAccManualeR = New System.Windows.Forms.Label()
        Me.LabelVAccManuale = New System.Windows.Forms.Label()
        Me.LabelVStaccoTx = New System.Windows.Forms.Label()
        Me.LabelVIsochronous = New System.Windows.Forms.Label()
        Me.LabelVDroop = New System.Windows.Forms.Label()
        Me.LabelStaccoTx = New System.Windows.Forms.Label()
        Me.LabelIsochronous = New System.Windows.Forms.Label()
        Me.LabelDroop = New System.Windows.Forms.Label()
        Me.TextBoxNumeroGiri = New System.Windows.Forms.TextBox()
        Me.LabelNGiri = New System.Windows.Forms.Label()
        Me.TextBoxPedaleR = New System.Windows.Forms.TextBox()
        Me.TextBoxPedale = New System.Windows.Forms.TextBox()
        Me.LabelAccManualeR = New System.Windows.Forms.Label()
        Me.LabelAccManuale = New System.Windows.Forms.Label()
        Me.LabelPedaleR = New System.Windows.Forms.Label()
        Me.LabelPedale = New System.Windows.Forms.Label()
        Me.GroupBoxIO = New System.Windows.Forms.GroupBox()
        Me.LabelVEVBoom = New System.Windows.Forms.Label()
        Me.LabelEVBoom = New System.Windows.Forms.Label()
        Me.CheckBoxTest_RidPotenza = New System.Windows.Forms.CheckBox()
        Me.TextBoxAssVRidPotenza = New System.Windows.Forms.TextBox()
        Me.LabelVRidPotenza = New System.Windows.Forms.Label()
        Me.LabelRidPotenza = New System.Windows.Forms.Label()
        Me.CheckBoxTest_FaultLamp = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTest_SVM = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTest_SDM = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTest_Blocco = New System.Windows.Forms.CheckBox()
        Me.TextBoxAssVBloccoAcc = New System.Windows.Forms.TextBox()
        Me.LabelVBloccoAcc = New System.Windows.Forms.Label()
        Me.LabelBloccoAcc = New System.Windows.Forms.Label()
        Me.TextBoxAssVFaultLamp = New System.Windows.Forms.TextBox()
        Me.TextBoxAssVSVM = New System.Windows.Forms.TextBox()
        Me.TextBoxAssVSDM = New System.Windows.Forms.TextBox()
        Me.LabelVFaultLamp = New System.Windows.Forms.Label()
        Me.LabelFaultLamp = New System.Windows.Forms.Label()
        Me.LabelVAbFNR = New System.Windows.Forms.Label()
        Me.LabelAbFNR = New System.Windows.Forms.Label()
        Me.LabelVSVM = New System.Windows.Forms.Label()
        Me.LabelVSDM = New System.Windows.Forms.Label()
        Me.LabelVPTOLed = New System.Windows.Forms.Label()
        Me.LabelVPTOOutput = New System.Windows.Forms.Label()
        Me.LabelVPTOPulsante = New System.Windows.Forms.Label()
        Me.LabelVDMPulsante = New System.Windows.Forms.Label()
        Me.LabelVDMCapacitivo = New System.Windows.Forms.Label()
        Me.LabelVMicroAsta = New System.Windows.Forms.Label()
        Me.LabelVSlowMotion = New System.Windows.Forms.Label()
        Me.LabelVCutOff2 = New System.Windows.Forms.Label()
        Me.LabelVCutOff1 = New System.Windows.Forms.Label()
        Me.LabelSVM = New System.Windows.Forms.Label()
        Me.LabelSDM = New System.Windows.Forms.Label()
        Me.LabelPTOLed = New System.Windows.Forms.Label()
        Me.LabelPTOOutput = New System.Windows.Forms.Label()
        Me.LabelPTOPulsante = New System.Windows.Forms.Label()
        Me.LabelDMPulsante = New System.Windows.Forms.Label()
        Me.LabelDMCapacitivo = New System.Windows.Forms.Label()
        Me.LabelMicroAsta = New System.Windows.Forms.Label()
        Me.LabelSlowMotion = New System.Windows.Forms.Label()
        Me.LabelCutOff2 = New System.Windows.Forms.Label()
        Me.LabelCutOff1 = New System.Windows.Forms.Label()
        Me.GroupBoxValves = New System.Windows.Forms.GroupBox()
        Me.CheckBoxTest_Reverse = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTest_Forward = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTest_2B = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTest_2A = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTest_1B = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTest_1A = New System.Windows.Forms.CheckBox()
        Me.TextBoxAssVReverse = New System.Windows.Forms.TextBox()
        Me.TextBoxAssVForward = New System.Windows.Forms.TextBox()
        Me.LabelVNPulsante = New System.Windows.Forms.Label()
        Me.LabelNPulsante = New System.Windows.Forms.Label()
        Me.LabelVLedN = New System.Windows.Forms.Label()
        Me.LabelVReverse = New System.Windows.Forms.Label()
        Me.LabelVForward = New System.Windows.Forms.Label()
        Me.LabelLedN = New System.Windows.Forms.Label()
        Me.LabelReverse = New System.Windows.Forms.Label()
        Me.LabelForward = New System.Windows.Forms.Label()
        Me.TextBox2B = New System.Windows.Forms.TextBox()
        Me.TextBox2A = New System.Windows.Forms.TextBox()
        Me.TextBox1B = New System.Windows.Forms.TextBox()
        Me.TextBox1A = New System.Windows.Forms.TextBox()
        Me.Label2B = New System.Windows.Forms.Label()
        Me.Label2A = New System.Windows.Forms.Label()
        Me.Label1B = New System.Windows.Forms.Label()
        Me.Label1A = New System.Windows.Forms.Label()
        Me.GroupBoxJoystickVal = New System.Windows.Forms.GroupBox()
        Me.RadioButtonV = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPc = New System.Windows.Forms.RadioButton()
        Me.TextBoxRollerFNRW = New System.Windows.Forms.TextBox()
        Me.TextBoxRollerFNR = New System.Windows.Forms.TextBox()
        Me.TextBoxRollerTR = New System.Windows.Forms.TextBox()
        Me.TextBoxRollerT = New System.Windows.Forms.TextBox()
        Me.TextBoxRollerWR = New System.Windows.Forms.TextBox()
        Me.TextBoxRollerW = New System.Windows.Forms.TextBox()
        Me.LabelRollerFNRW = New System.Windows.Forms.Label()
        Me.LabelRollerFNR = New System.Windows.Forms.Label()
        Me.LabelRollerTR = New System.Windows.Forms.Label()
        Me.LabelRollerT = New System.Windows.Forms.Label()
        Me.LabelRollerWR = New System.Windows.Forms.Label()
        Me.LabelRollerW = New System.Windows.Forms.Label()
        Me.TabPageAlarms = New System.Windows.Forms.TabPage()
        Me.TextBoxAlarmCode = New System.Windows.Forms.TextBox()
        Me.LabelAlarmCode = New System.Windows.Forms.Label()
        Me.ListBoxAlarm = New System.Windows.Forms.ListBox()
        Me.LabelAlarmList = New System.Windows.Forms.Label()
        Me.ReadWriteThread = New System.ComponentModel.BackgroundWorker()
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TabControlMain.SuspendLayout()
        Me.TabPageMain.SuspendLayout()
        Me.GroupBoxDeadMan.SuspendLayout()
        Me.GroupBoxEngine.SuspendLayout()
        Me.GroupBoxHydraulic.SuspendLayout()
        Me.GroupBoxJoystick.SuspendLayout()
        Me.TabPageSettings_J.SuspendLayout()
        Me.GroupBoxSetJoystickFNR.SuspendLayout()
        Me.GroupBoxSetJoystickT.SuspendLayout()
        Me.GroupBoxSetJoystickW.SuspendLayout()
        CType(Me.PictureBoxJoystick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSettings_C.SuspendLayout()
        Me.GroupBox2B.SuspendLayout()
        Me.GroupBox2A.SuspendLayout()
        Me.GroupBox1B.SuspendLayout()
        Me.GroupBox1A.SuspendLayout()
        CType(Me.PictureBoxCurrents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSettings.SuspendLayout()
        Me.TabPageValues.SuspendLayout()
        Me.GroupBoxAccelerator.SuspendLayout()
        Me.GroupBoxIO.SuspendLayout()
        Me.GroupBoxValves.SuspendLayout()
        Me.GroupBoxJoystickVal.SuspendLayout()
        Me.TabPageAlarms.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlMain
        '
        Me.TabControlMain.Controls.Add(Me.TabPageMain)
        Me.TabControlMain.Controls.Add(Me.TabPageSettings_J)
        Me.TabControlMain.Controls.Add(Me.TabPageSettings_C)
        Me.TabControlMain.Controls.Add(Me.TabPageSettings)
        Me.TabControlMain.Controls.Add(Me.TabPageValues)
        Me.TabControlMain.Controls.Add(Me.TabPageAlarms)
        Me.TabControlMain.Location = New System.Drawing.Point(3, 4)
        Me.TabControlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(1059, 745)
        Me.TabControlMain.TabIndex = 0
        '
        'TabPageMain
        '
        Me.TabPageMain.Controls.Add(Me.ButtonSaveFlashCustom)
        Me.TabPageMain.Controls.Add(Me.GroupBoxDeadMan)
        Me.TabPageMain.Controls.Add(Me.ButtonOpenDirectory)
        Me.TabPageMain.Controls.Add(Me.LabelConnected)
        Me.TabPageMain.Controls.Add(Me.ButtonLoadFlash)
        Me.TabPageMain.Controls.Add(Me.ButtonLoadFile)
        Me.TabPageMain.Controls.Add(Me.ButtonSaveFlash)
        Me.TabPageMain.Controls.Add(Me.ButtonSaveFile)
        Me.TabPageMain.Controls.Add(Me.TextBoxSerial)
        Me.TabPageMain.Controls.Add(Me.TextBoxModel)
        Me.TabPageMain.Controls.Add(Me.LabelSerial)
        Me.TabPageMain.Controls.Add(Me.LabelModel)
        Me.TabPageMain.Controls.Add(Me.GroupBoxEngine)
        Me.TabPageMain.Controls.Add(Me.GroupBoxHydraulic)
        Me.TabPageMain.Controls.Add(Me.GroupBoxJoystick)
        Me.TabPageMain.Location = New System.Drawing.Point(4, 25)
        Me.TabPageMain.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageMain.Name = "TabPageMain"
        Me.TabPageMain.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageMain.Size = New System.Drawing.Size(1051, 716)
        Me.TabPageMain.TabIndex = 0
        Me.TabPageMain.Text = "Main Parameters"
        Me.TabPageMain.UseVisualStyleBackColor = True
        '
        'ButtonSaveFlashCustom
        '
        Me.ButtonSaveFlashCustom.Enabled = False
        Me.ButtonSaveFlashCustom.Location = New System.Drawing.Point(751, 435)
        Me.ButtonSaveFlashCustom.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSaveFlashCustom.Name = "ButtonSaveFlashCustom"
        Me.ButtonSaveFlashCustom.Size = New System.Drawing.Size(281, 26)
        Me.ButtonSaveFlashCustom.TabIndex = 14
        Me.ButtonSaveFlashCustom.Text = "Save to Flash (custom)"
        Me.ButtonSaveFlashCustom.UseVisualStyleBackColor = True
        '
        'GroupBoxDeadMan
        '
        Me.GroupBoxDeadMan.Controls.Add(Me.ComboBoxDeadMan)
        Me.GroupBoxDeadMan.Location = New System.Drawing.Point(8, 201)
        Me.GroupBoxDeadMan.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxDeadMan.Name = "GroupBoxDeadMan"
        Me.GroupBoxDeadMan.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxDeadMan.Size = New System.Drawing.Size(588, 97)
        Me.GroupBoxDeadMan.TabIndex = 13
        Me.GroupBoxDeadMan.TabStop = False
        Me.GroupBoxDeadMan.Text = "Dead Man"
        '
        'ComboBoxDeadMan
        '
        Me.ComboBoxDeadMan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDeadMan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxDeadMan.FormattingEnabled = True
        Me.ComboBoxDeadMan.Items.AddRange(New Object() {"Dead Man ", "EV Boom"})
        Me.ComboBoxDeadMan.Location = New System.Drawing.Point(71, 43)
        Me.ComboBoxDeadMan.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxDeadMan.Name = "ComboBoxDeadMan"
        Me.ComboBoxDeadMan.Size = New System.Drawing.Size(281, 28)
        Me.ComboBoxDeadMan.TabIndex = 1
        '
        'ButtonOpenDirectory
        '
        Me.ButtonOpenDirectory.Location = New System.Drawing.Point(751, 626)
        Me.ButtonOpenDirectory.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonOpenDirectory.Name = "ButtonOpenDirectory"
        Me.ButtonOpenDirectory.Size = New System.Drawing.Size(281, 26)
        Me.ButtonOpenDirectory.TabIndex = 12
        Me.ButtonOpenDirectory.Text = "Open Settings Directory"
        Me.ButtonOpenDirectory.UseVisualStyleBackColor = True
        '
        'LabelConnected
        '
        Me.LabelConnected.BackColor = System.Drawing.Color.Red
        Me.LabelConnected.Location = New System.Drawing.Point(838, 259)
        Me.LabelConnected.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelConnected.Name = "LabelConnected"
        Me.LabelConnected.Size = New System.Drawing.Size(100, 26)
        Me.LabelConnected.TabIndex = 11
        '
        'ButtonLoadFlash
        '
        Me.ButtonLoadFlash.Enabled = False
        Me.ButtonLoadFlash.Location = New System.Drawing.Point(751, 554)
        Me.ButtonLoadFlash.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonLoadFlash.Name = "ButtonLoadFlash"
        Me.ButtonLoadFlash.Size = New System.Drawing.Size(281, 26)
        Me.ButtonLoadFlash.TabIndex = 10
        Me.ButtonLoadFlash.Text = "Load from Flash"
        Me.ButtonLoadFlash.UseVisualStyleBackColor = True
        '
        'ButtonLoadFile
        '
        Me.ButtonLoadFile.Enabled = False
        Me.ButtonLoadFile.Location = New System.Drawing.Point(751, 492)
        Me.ButtonLoadFile.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonLoadFile.Name = "ButtonLoadFile"
        Me.ButtonLoadFile.Size = New System.Drawing.Size(281, 26)
        Me.ButtonLoadFile.TabIndex = 9
        Me.ButtonLoadFile.Text = "Load from File"
        Me.ButtonLoadFile.UseVisualStyleBackColor = True
        '
        'ButtonSaveFlash
        '
        Me.ButtonSaveFlash.Enabled = False
        Me.ButtonSaveFlash.Location = New System.Drawing.Point(751, 376)
        Me.ButtonSaveFlash.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSaveFlash.Name = "ButtonSaveFlash"
        Me.ButtonSaveFlash.Size = New System.Drawing.Size(281, 26)
        Me.ButtonSaveFlash.TabIndex = 8
        Me.ButtonSaveFlash.Text = "Save to Flash"
        Me.ButtonSaveFlash.UseVisualStyleBackColor = True
        '
        'ButtonSaveFile
        '
        Me.ButtonSaveFile.Enabled = False
        Me.ButtonSaveFile.Location = New System.Drawing.Point(751, 321)
        Me.ButtonSaveFile.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSaveFile.Name = "ButtonSaveFile"
        Me.ButtonSaveFile.Size = New System.Drawing.Size(281, 26)
        Me.ButtonSaveFile.TabIndex = 7
        Me.ButtonSaveFile.Text = "Save to File"
        Me.ButtonSaveFile.UseVisualStyleBackColor = True
        '
        'TextBoxSerial
        '
        Me.TextBoxSerial.Location = New System.Drawing.Point(751, 97)
        Me.TextBoxSerial.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxSerial.Name = "TextBoxSerial"
        Me.TextBoxSerial.Size = New System.Drawing.Size(280, 22)
        Me.TextBoxSerial.TabIndex = 6
        Me.TextBoxSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxModel
        '
        Me.TextBoxModel.Location = New System.Drawing.Point(751, 27)
        Me.TextBoxModel.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxModel.Name = "TextBoxModel"
        Me.TextBoxModel.Size = New System.Drawing.Size(280, 22)
        Me.TextBoxModel.TabIndex = 5
        Me.TextBoxModel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelSerial
        '
        Me.LabelSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSerial.Location = New System.Drawing.Point(621, 80)
        Me.LabelSerial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSerial.Name = "LabelSerial"
        Me.LabelSerial.Size = New System.Drawing.Size(107, 55)
        Me.LabelSerial.TabIndex = 4
        Me.LabelSerial.Text = "Serial Number"
        Me.LabelSerial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelModel
        '
        Me.LabelModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelModel.Location = New System.Drawing.Point(621, 17)
        Me.LabelModel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelModel.Name = "LabelModel"
        Me.LabelModel.Size = New System.Drawing.Size(107, 41)
        Me.LabelModel.TabIndex = 3
        Me.LabelModel.Text = "Model"
        Me.LabelModel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxEngine
        '
        Me.GroupBoxEngine.Controls.Add(Me.ComboBoxEngine)
        Me.GroupBoxEngine.Location = New System.Drawing.Point(8, 444)
        Me.GroupBoxEngine.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxEngine.Name = "GroupBoxEngine"
        Me.GroupBoxEngine.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxEngine.Size = New System.Drawing.Size(588, 207)
        Me.GroupBoxEngine.TabIndex = 2
        Me.GroupBoxEngine.TabStop = False
        Me.GroupBoxEngine.Text = "Engine Set"
        '
        'ComboBoxEngine
        '
        Me.ComboBoxEngine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEngine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxEngine.FormattingEnabled = True
        Me.ComboBoxEngine.Location = New System.Drawing.Point(71, 66)
        Me.ComboBoxEngine.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxEngine.Name = "ComboBoxEngine"
        Me.ComboBoxEngine.Size = New System.Drawing.Size(281, 28)
        Me.ComboBoxEngine.TabIndex = 1
        '
        'GroupBoxHydraulic
        '
        Me.GroupBoxHydraulic.Controls.Add(Me.ComboBoxHydraulic)
        Me.GroupBoxHydraulic.Location = New System.Drawing.Point(8, 305)
        Me.GroupBoxHydraulic.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxHydraulic.Name = "GroupBoxHydraulic"
        Me.GroupBoxHydraulic.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxHydraulic.Size = New System.Drawing.Size(588, 130)
        Me.GroupBoxHydraulic.TabIndex = 1
        Me.GroupBoxHydraulic.TabStop = False
        Me.GroupBoxHydraulic.Text = "Hydraulic Set"
        '
        'ComboBoxHydraulic
        '
        Me.ComboBoxHydraulic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHydraulic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxHydraulic.FormattingEnabled = True
        Me.ComboBoxHydraulic.Location = New System.Drawing.Point(71, 69)
        Me.ComboBoxHydraulic.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxHydraulic.Name = "ComboBoxHydraulic"
        Me.ComboBoxHydraulic.Size = New System.Drawing.Size(281, 28)
        Me.ComboBoxHydraulic.TabIndex = 1
        '
        'GroupBoxJoystick
        '
        Me.GroupBoxJoystick.Controls.Add(Me.ComboBoxJoystickTipo)
        Me.GroupBoxJoystick.Controls.Add(Me.ComboBoxJoystick)
        Me.GroupBoxJoystick.Location = New System.Drawing.Point(8, 7)
        Me.GroupBoxJoystick.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxJoystick.Name = "GroupBoxJoystick"
        Me.GroupBoxJoystick.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxJoystick.Size = New System.Drawing.Size(588, 186)
        Me.GroupBoxJoystick.TabIndex = 0
        Me.GroupBoxJoystick.TabStop = False
        Me.GroupBoxJoystick.Text = "Joystick Set"
        '
        'ComboBoxJoystickTipo
        '
        Me.ComboBoxJoystickTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxJoystickTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxJoystickTipo.FormattingEnabled = True
        Me.ComboBoxJoystickTipo.Location = New System.Drawing.Point(71, 118)
        Me.ComboBoxJoystickTipo.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxJoystickTipo.Name = "ComboBoxJoystickTipo"
        Me.ComboBoxJoystickTipo.Size = New System.Drawing.Size(281, 28)
        Me.ComboBoxJoystickTipo.TabIndex = 1
        '
        'ComboBoxJoystick
        '
        Me.ComboBoxJoystick.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxJoystick.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxJoystick.FormattingEnabled = True
        Me.ComboBoxJoystick.Location = New System.Drawing.Point(71, 54)
        Me.ComboBoxJoystick.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxJoystick.Name = "ComboBoxJoystick"
        Me.ComboBoxJoystick.Size = New System.Drawing.Size(281, 28)
        Me.ComboBoxJoystick.TabIndex = 0
        '
        'TabPageSettings_J
        '
        Me.TabPageSettings_J.Controls.Add(Me.ButtonSaveJoystick)
        Me.TabPageSettings_J.Controls.Add(Me.CheckBoxFNR)
        Me.TabPageSettings_J.Controls.Add(Me.CheckBoxPTO)
        Me.TabPageSettings_J.Controls.Add(Me.GroupBoxSetJoystickFNR)
        Me.TabPageSettings_J.Controls.Add(Me.GroupBoxSetJoystickT)
        Me.TabPageSettings_J.Controls.Add(Me.GroupBoxSetJoystickW)
        Me.TabPageSettings_J.Controls.Add(Me.PictureBoxJoystick)
        Me.TabPageSettings_J.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSettings_J.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageSettings_J.Name = "TabPageSettings_J"
        Me.TabPageSettings_J.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageSettings_J.Size = New System.Drawing.Size(1051, 716)
        Me.TabPageSettings_J.TabIndex = 2
        Me.TabPageSettings_J.Text = "Joysticks Settings"
        Me.TabPageSettings_J.UseVisualStyleBackColor = True
        '
        'ButtonSaveJoystick
        '
        Me.ButtonSaveJoystick.Location = New System.Drawing.Point(891, 569)
        Me.ButtonSaveJoystick.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSaveJoystick.Name = "ButtonSaveJoystick"
        Me.ButtonSaveJoystick.Size = New System.Drawing.Size(133, 33)
        Me.ButtonSaveJoystick.TabIndex = 6
        Me.ButtonSaveJoystick.Text = "Save Joystick"
        Me.ButtonSaveJoystick.UseVisualStyleBackColor = True
        '
        'CheckBoxFNR
        '
        Me.CheckBoxFNR.AutoSize = True
        Me.CheckBoxFNR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxFNR.Location = New System.Drawing.Point(227, 574)
        Me.CheckBoxFNR.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxFNR.Name = "CheckBoxFNR"
        Me.CheckBoxFNR.Size = New System.Drawing.Size(68, 24)
        Me.CheckBoxFNR.TabIndex = 5
        Me.CheckBoxFNR.Text = "FNR"
        Me.CheckBoxFNR.UseVisualStyleBackColor = True
        '
        'CheckBoxPTO
        '
        Me.CheckBoxPTO.AutoSize = True
        Me.CheckBoxPTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxPTO.Location = New System.Drawing.Point(44, 574)
        Me.CheckBoxPTO.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxPTO.Name = "CheckBoxPTO"
        Me.CheckBoxPTO.Size = New System.Drawing.Size(68, 24)
        Me.CheckBoxPTO.TabIndex = 4
        Me.CheckBoxPTO.Text = "PTO"
        Me.CheckBoxPTO.UseVisualStyleBackColor = True
        '
        'GroupBoxSetJoystickFNR
        '
        Me.GroupBoxSetJoystickFNR.Controls.Add(Me.TextBox_FNR_5)
        Me.GroupBoxSetJoystickFNR.Controls.Add(Me.TextBox_FNR_4)
        Me.GroupBoxSetJoystickFNR.Controls.Add(Me.TextBox_FNR_3)
        Me.GroupBoxSetJoystickFNR.Controls.Add(Me.TextBox_FNR_2)
        Me.GroupBoxSetJoystickFNR.Controls.Add(Me.TextBox_FNR_1)
        Me.GroupBoxSetJoystickFNR.Controls.Add(Me.TextBox_FNR_0)
        Me.GroupBoxSetJoystickFNR.Location = New System.Drawing.Point(20, 452)
        Me.GroupBoxSetJoystickFNR.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxSetJoystickFNR.Name = "GroupBoxSetJoystickFNR"
        Me.GroupBoxSetJoystickFNR.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxSetJoystickFNR.Size = New System.Drawing.Size(1008, 90)
        Me.GroupBoxSetJoystickFNR.TabIndex = 3
        Me.GroupBoxSetJoystickFNR.TabStop = False
        Me.GroupBoxSetJoystickFNR.Text = "Joystick FNR"
        '
        'TextBox_FNR_5
        '
        Me.TextBox_FNR_5.Location = New System.Drawing.Point(903, 36)
        Me.TextBox_FNR_5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_FNR_5.Name = "TextBox_FNR_5"
        Me.TextBox_FNR_5.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_FNR_5.TabIndex = 12
        Me.TextBox_FNR_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_FNR_4
        '
        Me.TextBox_FNR_4.Location = New System.Drawing.Point(725, 36)
        Me.TextBox_FNR_4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_FNR_4.Name = "TextBox_FNR_4"
        Me.TextBox_FNR_4.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_FNR_4.TabIndex = 11
        Me.TextBox_FNR_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_FNR_4.Visible = False
        '
        'TextBox_FNR_3
        '
        Me.TextBox_FNR_3.Location = New System.Drawing.Point(523, 36)
        Me.TextBox_FNR_3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_FNR_3.Name = "TextBox_FNR_3"
        Me.TextBox_FNR_3.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_FNR_3.TabIndex = 10
        Me.TextBox_FNR_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_FNR_3.Visible = False
        '
        'TextBox_FNR_2
        '
        Me.TextBox_FNR_2.Location = New System.Drawing.Point(413, 36)
        Me.TextBox_FNR_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_FNR_2.Name = "TextBox_FNR_2"
        Me.TextBox_FNR_2.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_FNR_2.TabIndex = 9
        Me.TextBox_FNR_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_FNR_2.Visible = False
        '
        'TextBox_FNR_1
        '
        Me.TextBox_FNR_1.Location = New System.Drawing.Point(207, 36)
        Me.TextBox_FNR_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_FNR_1.Name = "TextBox_FNR_1"
        Me.TextBox_FNR_1.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_FNR_1.TabIndex = 8
        Me.TextBox_FNR_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_FNR_1.Visible = False
        '
        'TextBox_FNR_0
        '
        Me.TextBox_FNR_0.Location = New System.Drawing.Point(24, 36)
        Me.TextBox_FNR_0.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_FNR_0.Name = "TextBox_FNR_0"
        Me.TextBox_FNR_0.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_FNR_0.TabIndex = 7
        Me.TextBox_FNR_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBoxSetJoystickT
        '
        Me.GroupBoxSetJoystickT.Controls.Add(Me.TextBox_T_5)
        Me.GroupBoxSetJoystickT.Controls.Add(Me.TextBox_T_4)
        Me.GroupBoxSetJoystickT.Controls.Add(Me.TextBox_T_3)
        Me.GroupBoxSetJoystickT.Controls.Add(Me.TextBox_T_2)
        Me.GroupBoxSetJoystickT.Controls.Add(Me.TextBox_T_1)
        Me.GroupBoxSetJoystickT.Controls.Add(Me.TextBox_T_0)
        Me.GroupBoxSetJoystickT.Location = New System.Drawing.Point(20, 354)
        Me.GroupBoxSetJoystickT.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxSetJoystickT.Name = "GroupBoxSetJoystickT"
        Me.GroupBoxSetJoystickT.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxSetJoystickT.Size = New System.Drawing.Size(1008, 90)
        Me.GroupBoxSetJoystickT.TabIndex = 2
        Me.GroupBoxSetJoystickT.TabStop = False
        Me.GroupBoxSetJoystickT.Text = "Joystick T"
        '
        'TextBox_T_5
        '
        Me.TextBox_T_5.Location = New System.Drawing.Point(903, 36)
        Me.TextBox_T_5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_T_5.Name = "TextBox_T_5"
        Me.TextBox_T_5.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_T_5.TabIndex = 12
        Me.TextBox_T_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_T_4
        '
        Me.TextBox_T_4.Location = New System.Drawing.Point(725, 36)
        Me.TextBox_T_4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_T_4.Name = "TextBox_T_4"
        Me.TextBox_T_4.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_T_4.TabIndex = 11
        Me.TextBox_T_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_T_3
        '
        Me.TextBox_T_3.Location = New System.Drawing.Point(523, 36)
        Me.TextBox_T_3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_T_3.Name = "TextBox_T_3"
        Me.TextBox_T_3.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_T_3.TabIndex = 10
        Me.TextBox_T_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_T_2
        '
        Me.TextBox_T_2.Location = New System.Drawing.Point(413, 36)
        Me.TextBox_T_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_T_2.Name = "TextBox_T_2"
        Me.TextBox_T_2.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_T_2.TabIndex = 9
        Me.TextBox_T_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_T_1
        '
        Me.TextBox_T_1.Location = New System.Drawing.Point(207, 36)
        Me.TextBox_T_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_T_1.Name = "TextBox_T_1"
        Me.TextBox_T_1.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_T_1.TabIndex = 8
        Me.TextBox_T_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_T_0
        '
        Me.TextBox_T_0.Location = New System.Drawing.Point(24, 36)
        Me.TextBox_T_0.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_T_0.Name = "TextBox_T_0"
        Me.TextBox_T_0.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_T_0.TabIndex = 7
        Me.TextBox_T_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBoxSetJoystickW
        '
        Me.GroupBoxSetJoystickW.Controls.Add(Me.TextBox_W_5)
        Me.GroupBoxSetJoystickW.Controls.Add(Me.TextBox_W_4)
        Me.GroupBoxSetJoystickW.Controls.Add(Me.TextBox_W_3)
        Me.GroupBoxSetJoystickW.Controls.Add(Me.TextBox_W_2)
        Me.GroupBoxSetJoystickW.Controls.Add(Me.TextBox_W_1)
        Me.GroupBoxSetJoystickW.Controls.Add(Me.TextBox_W_0)
        Me.GroupBoxSetJoystickW.Location = New System.Drawing.Point(20, 257)
        Me.GroupBoxSetJoystickW.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxSetJoystickW.Name = "GroupBoxSetJoystickW"
        Me.GroupBoxSetJoystickW.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxSetJoystickW.Size = New System.Drawing.Size(1008, 90)
        Me.GroupBoxSetJoystickW.TabIndex = 0
        Me.GroupBoxSetJoystickW.TabStop = False
        Me.GroupBoxSetJoystickW.Text = "Joystick W"
        '
        'TextBox_W_5
        '
        Me.TextBox_W_5.Location = New System.Drawing.Point(903, 36)
        Me.TextBox_W_5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_W_5.Name = "TextBox_W_5"
        Me.TextBox_W_5.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_W_5.TabIndex = 12
        Me.TextBox_W_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_W_4
        '
        Me.TextBox_W_4.Location = New System.Drawing.Point(725, 36)
        Me.TextBox_W_4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_W_4.Name = "TextBox_W_4"
        Me.TextBox_W_4.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_W_4.TabIndex = 11
        Me.TextBox_W_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_W_3
        '
        Me.TextBox_W_3.Location = New System.Drawing.Point(523, 36)
        Me.TextBox_W_3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_W_3.Name = "TextBox_W_3"
        Me.TextBox_W_3.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_W_3.TabIndex = 10
        Me.TextBox_W_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_W_2
        '
        Me.TextBox_W_2.Location = New System.Drawing.Point(413, 36)
        Me.TextBox_W_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_W_2.Name = "TextBox_W_2"
        Me.TextBox_W_2.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_W_2.TabIndex = 9
        Me.TextBox_W_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_W_1
        '
        Me.TextBox_W_1.Location = New System.Drawing.Point(207, 36)
        Me.TextBox_W_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_W_1.Name = "TextBox_W_1"
        Me.TextBox_W_1.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_W_1.TabIndex = 8
        Me.TextBox_W_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_W_0
        '
        Me.TextBox_W_0.Location = New System.Drawing.Point(24, 36)
        Me.TextBox_W_0.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_W_0.Name = "TextBox_W_0"
        Me.TextBox_W_0.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_W_0.TabIndex = 7
        Me.TextBox_W_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBoxJoystick
        '
        Me.PictureBoxJoystick.BackColor = System.Drawing.Color.White
        Me.PictureBoxJoystick.Image = My.Resources.Resources.Bande_joystick_righe
        Me.PictureBoxJoystick.Location = New System.Drawing.Point(69, 20)
        Me.PictureBoxJoystick.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBoxJoystick.Name = "PictureBoxJoystick"
        Me.PictureBoxJoystick.Size = New System.Drawing.Size(924, 209)
        Me.PictureBoxJoystick.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxJoystick.TabIndex = 1
        Me.PictureBoxJoystick.TabStop = False
        '
        'TabPageSettings_C
        '
        Me.TabPageSettings_C.Controls.Add(Me.TextBoxDecRampaLento)
        Me.TabPageSettings_C.Controls.Add(Me.LabelDecRampaLento)
        Me.TabPageSettings_C.Controls.Add(Me.TextBoxDecRampaRapido)
        Me.TabPageSettings_C.Controls.Add(Me.LabelDecRampaRapido)
        Me.TabPageSettings_C.Controls.Add(Me.ButtonSaveHydraulic)
        Me.TabPageSettings_C.Controls.Add(Me.GroupBox2B)
        Me.TabPageSettings_C.Controls.Add(Me.GroupBox2A)
        Me.TabPageSettings_C.Controls.Add(Me.GroupBox1B)
        Me.TabPageSettings_C.Controls.Add(Me.GroupBox1A)
        Me.TabPageSettings_C.Controls.Add(Me.PictureBoxCurrents)
        Me.TabPageSettings_C.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSettings_C.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageSettings_C.Name = "TabPageSettings_C"
        Me.TabPageSettings_C.Size = New System.Drawing.Size(1051, 716)
        Me.TabPageSettings_C.TabIndex = 3
        Me.TabPageSettings_C.Text = "Hydraulic Settings"
        Me.TabPageSettings_C.UseVisualStyleBackColor = True
        '
        'TextBoxDecRampaLento
        '
        Me.TextBoxDecRampaLento.Location = New System.Drawing.Point(921, 58)
        Me.TextBoxDecRampaLento.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxDecRampaLento.Name = "TextBoxDecRampaLento"
        Me.TextBoxDecRampaLento.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxDecRampaLento.TabIndex = 28
        Me.TextBoxDecRampaLento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelDecRampaLento
        '
        Me.LabelDecRampaLento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDecRampaLento.Location = New System.Drawing.Point(717, 59)
        Me.LabelDecRampaLento.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDecRampaLento.Name = "LabelDecRampaLento"
        Me.LabelDecRampaLento.Size = New System.Drawing.Size(179, 23)
        Me.LabelDecRampaLento.TabIndex = 27
        Me.LabelDecRampaLento.Text = "Ramp Stop - Slow"
        '
        'TextBoxDecRampaRapido
        '
        Me.TextBoxDecRampaRapido.Location = New System.Drawing.Point(921, 18)
        Me.TextBoxDecRampaRapido.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxDecRampaRapido.Name = "TextBoxDecRampaRapido"
        Me.TextBoxDecRampaRapido.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxDecRampaRapido.TabIndex = 26
        Me.TextBoxDecRampaRapido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelDecRampaRapido
        '
        Me.LabelDecRampaRapido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDecRampaRapido.Location = New System.Drawing.Point(715, 20)
        Me.LabelDecRampaRapido.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDecRampaRapido.Name = "LabelDecRampaRapido"
        Me.LabelDecRampaRapido.Size = New System.Drawing.Size(181, 23)
        Me.LabelDecRampaRapido.TabIndex = 25
        Me.LabelDecRampaRapido.Text = "Ramp Stop - Fast"
        '
        'ButtonSaveHydraulic
        '
        Me.ButtonSaveHydraulic.Location = New System.Drawing.Point(891, 569)
        Me.ButtonSaveHydraulic.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSaveHydraulic.Name = "ButtonSaveHydraulic"
        Me.ButtonSaveHydraulic.Size = New System.Drawing.Size(133, 33)
        Me.ButtonSaveHydraulic.TabIndex = 9
        Me.ButtonSaveHydraulic.Text = "Save Hydraulic"
        Me.ButtonSaveHydraulic.UseVisualStyleBackColor = True
        '
        'GroupBox2B
        '
        Me.GroupBox2B.Controls.Add(Me.TextBox_2B_2)
        Me.GroupBox2B.Controls.Add(Me.TextBox_2B_1)
        Me.GroupBox2B.Controls.Add(Me.TextBox_2B_0)
        Me.GroupBox2B.Location = New System.Drawing.Point(5, 564)
        Me.GroupBox2B.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2B.Name = "GroupBox2B"
        Me.GroupBox2B.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2B.Size = New System.Drawing.Size(524, 90)
        Me.GroupBox2B.TabIndex = 8
        Me.GroupBox2B.TabStop = False
        Me.GroupBox2B.Text = "2B"
        '
        'TextBox_2B_2
        '
        Me.TextBox_2B_2.Location = New System.Drawing.Point(413, 36)
        Me.TextBox_2B_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_2B_2.Name = "TextBox_2B_2"
        Me.TextBox_2B_2.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_2B_2.TabIndex = 9
        Me.TextBox_2B_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_2B_1
        '
        Me.TextBox_2B_1.Location = New System.Drawing.Point(207, 36)
        Me.TextBox_2B_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_2B_1.Name = "TextBox_2B_1"
        Me.TextBox_2B_1.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_2B_1.TabIndex = 8
        Me.TextBox_2B_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_2B_0
        '
        Me.TextBox_2B_0.Location = New System.Drawing.Point(24, 36)
        Me.TextBox_2B_0.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_2B_0.Name = "TextBox_2B_0"
        Me.TextBox_2B_0.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_2B_0.TabIndex = 7
        Me.TextBox_2B_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2A
        '
        Me.GroupBox2A.Controls.Add(Me.TextBox_2A_2)
        Me.GroupBox2A.Controls.Add(Me.TextBox_2A_1)
        Me.GroupBox2A.Controls.Add(Me.TextBox_2A_0)
        Me.GroupBox2A.Location = New System.Drawing.Point(5, 466)
        Me.GroupBox2A.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2A.Name = "GroupBox2A"
        Me.GroupBox2A.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2A.Size = New System.Drawing.Size(524, 90)
        Me.GroupBox2A.TabIndex = 7
        Me.GroupBox2A.TabStop = False
        Me.GroupBox2A.Text = "2A"
        '
        'TextBox_2A_2
        '
        Me.TextBox_2A_2.Location = New System.Drawing.Point(413, 36)
        Me.TextBox_2A_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_2A_2.Name = "TextBox_2A_2"
        Me.TextBox_2A_2.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_2A_2.TabIndex = 9
        Me.TextBox_2A_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_2A_1
        '
        Me.TextBox_2A_1.Location = New System.Drawing.Point(207, 36)
        Me.TextBox_2A_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_2A_1.Name = "TextBox_2A_1"
        Me.TextBox_2A_1.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_2A_1.TabIndex = 8
        Me.TextBox_2A_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_2A_0
        '
        Me.TextBox_2A_0.Location = New System.Drawing.Point(24, 36)
        Me.TextBox_2A_0.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_2A_0.Name = "TextBox_2A_0"
        Me.TextBox_2A_0.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_2A_0.TabIndex = 7
        Me.TextBox_2A_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1B
        '
        Me.GroupBox1B.Controls.Add(Me.TextBox_1B_2)
        Me.GroupBox1B.Controls.Add(Me.TextBox_1B_1)
        Me.GroupBox1B.Controls.Add(Me.TextBox_1B_0)
        Me.GroupBox1B.Location = New System.Drawing.Point(5, 366)
        Me.GroupBox1B.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1B.Name = "GroupBox1B"
        Me.GroupBox1B.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1B.Size = New System.Drawing.Size(524, 90)
        Me.GroupBox1B.TabIndex = 6
        Me.GroupBox1B.TabStop = False
        Me.GroupBox1B.Text = "1B"
        '
        'TextBox_1B_2
        '
        Me.TextBox_1B_2.Location = New System.Drawing.Point(413, 36)
        Me.TextBox_1B_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_1B_2.Name = "TextBox_1B_2"
        Me.TextBox_1B_2.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_1B_2.TabIndex = 9
        Me.TextBox_1B_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_1B_1
        '
        Me.TextBox_1B_1.Location = New System.Drawing.Point(207, 36)
        Me.TextBox_1B_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_1B_1.Name = "TextBox_1B_1"
        Me.TextBox_1B_1.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_1B_1.TabIndex = 8
        Me.TextBox_1B_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_1B_0
        '
        Me.TextBox_1B_0.Location = New System.Drawing.Point(24, 36)
        Me.TextBox_1B_0.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_1B_0.Name = "TextBox_1B_0"
        Me.TextBox_1B_0.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_1B_0.TabIndex = 7
        Me.TextBox_1B_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1A
        '
        Me.GroupBox1A.Controls.Add(Me.TextBox_1A_2)
        Me.GroupBox1A.Controls.Add(Me.TextBox_1A_1)
        Me.GroupBox1A.Controls.Add(Me.TextBox_1A_0)
        Me.GroupBox1A.Location = New System.Drawing.Point(5, 268)
        Me.GroupBox1A.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1A.Name = "GroupBox1A"
        Me.GroupBox1A.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1A.Size = New System.Drawing.Size(524, 90)
        Me.GroupBox1A.TabIndex = 4
        Me.GroupBox1A.TabStop = False
        Me.GroupBox1A.Text = "1A"
        '
        'TextBox_1A_2
        '
        Me.TextBox_1A_2.Location = New System.Drawing.Point(413, 36)
        Me.TextBox_1A_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_1A_2.Name = "TextBox_1A_2"
        Me.TextBox_1A_2.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_1A_2.TabIndex = 9
        Me.TextBox_1A_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_1A_1
        '
        Me.TextBox_1A_1.Location = New System.Drawing.Point(207, 36)
        Me.TextBox_1A_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_1A_1.Name = "TextBox_1A_1"
        Me.TextBox_1A_1.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_1A_1.TabIndex = 8
        Me.TextBox_1A_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_1A_0
        '
        Me.TextBox_1A_0.Location = New System.Drawing.Point(24, 36)
        Me.TextBox_1A_0.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_1A_0.Name = "TextBox_1A_0"
        Me.TextBox_1A_0.Size = New System.Drawing.Size(81, 22)
        Me.TextBox_1A_0.TabIndex = 7
        Me.TextBox_1A_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBoxCurrents
        '
        Me.PictureBoxCurrents.BackColor = System.Drawing.Color.White
        Me.PictureBoxCurrents.Image = My.Resources.Resources.Bande_joystick_righe_lato
        Me.PictureBoxCurrents.Location = New System.Drawing.Point(69, 20)
        Me.PictureBoxCurrents.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBoxCurrents.Name = "PictureBoxCurrents"
        Me.PictureBoxCurrents.Size = New System.Drawing.Size(460, 209)
        Me.PictureBoxCurrents.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxCurrents.TabIndex = 5
        Me.PictureBoxCurrents.TabStop = False
        '
        'TabPageSettings
        '
        Me.TabPageSettings.Controls.Add(Me.TextBoxTollJoysticks)
        Me.TabPageSettings.Controls.Add(Me.LabelTolleranzaJoystick)
        Me.TabPageSettings.Controls.Add(Me.ProgressBarLoadFirmware)
        Me.TabPageSettings.Controls.Add(Me.ButtonCaricaFirmware)
        Me.TabPageSettings.Controls.Add(Me.TextBoxFile)
        Me.TabPageSettings.Controls.Add(Me.ButtonFirmware)
        Me.TabPageSettings.Controls.Add(Me.TextBoxDelayDeadMan)
        Me.TabPageSettings.Controls.Add(Me.LabelDelayDeadMan)
        Me.TabPageSettings.Controls.Add(Me.ButtonTestMode)
        Me.TabPageSettings.Controls.Add(Me.TextBoxAttRidPotenza)
        Me.TabPageSettings.Controls.Add(Me.LabelAttRidPotenza)
        Me.TabPageSettings.Controls.Add(Me.TextBoxDisRidPotenza)
        Me.TabPageSettings.Controls.Add(Me.LabelDisRidPotenza)
        Me.TabPageSettings.Controls.Add(Me.TextBoxDecRPM)
        Me.TabPageSettings.Controls.Add(Me.LabelDecRPM)
        Me.TabPageSettings.Controls.Add(Me.TextBoxIncRPM)
        Me.TabPageSettings.Controls.Add(Me.LabelIncRPM)
        Me.TabPageSettings.Controls.Add(Me.TextBoxPedaleAccMax)
        Me.TabPageSettings.Controls.Add(Me.LabelPedaleAccMax)
        Me.TabPageSettings.Controls.Add(Me.TextBoxPedaleAccMin)
        Me.TabPageSettings.Controls.Add(Me.LabelPedaleAccMin)
        Me.TabPageSettings.Controls.Add(Me.TextBoxSlowMotion_S)
        Me.TabPageSettings.Controls.Add(Me.LabelSlowMotion_S)
        Me.TabPageSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageSettings.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSettings.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageSettings.Name = "TabPageSettings"
        Me.TabPageSettings.Size = New System.Drawing.Size(1051, 716)
        Me.TabPageSettings.TabIndex = 4
        Me.TabPageSettings.Text = "Other Settings"
        Me.TabPageSettings.UseVisualStyleBackColor = True
        '
        'TextBoxTollJoysticks
        '
        Me.TextBoxTollJoysticks.Location = New System.Drawing.Point(325, 426)
        Me.TextBoxTollJoysticks.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxTollJoysticks.Name = "TextBoxTollJoysticks"
        Me.TextBoxTollJoysticks.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxTollJoysticks.TabIndex = 29
        Me.TextBoxTollJoysticks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelTolleranzaJoystick
        '
        Me.LabelTolleranzaJoystick.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTolleranzaJoystick.Location = New System.Drawing.Point(25, 434)
        Me.LabelTolleranzaJoystick.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelTolleranzaJoystick.Name = "LabelTolleranzaJoystick"
        Me.LabelTolleranzaJoystick.Size = New System.Drawing.Size(275, 23)
        Me.LabelTolleranzaJoystick.TabIndex = 28
        Me.LabelTolleranzaJoystick.Text = "Roller Tolerance"
        '
        'ProgressBarLoadFirmware
        '
        Me.ProgressBarLoadFirmware.Location = New System.Drawing.Point(259, 606)
        Me.ProgressBarLoadFirmware.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBarLoadFirmware.Name = "ProgressBarLoadFirmware"
        Me.ProgressBarLoadFirmware.Size = New System.Drawing.Size(740, 30)
        Me.ProgressBarLoadFirmware.TabIndex = 27
        Me.ProgressBarLoadFirmware.Visible = False
        '
        'ButtonCaricaFirmware
        '
        Me.ButtonCaricaFirmware.Enabled = False
        Me.ButtonCaricaFirmware.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCaricaFirmware.Location = New System.Drawing.Point(29, 602)
        Me.ButtonCaricaFirmware.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonCaricaFirmware.Name = "ButtonCaricaFirmware"
        Me.ButtonCaricaFirmware.Size = New System.Drawing.Size(221, 34)
        Me.ButtonCaricaFirmware.TabIndex = 26
        Me.ButtonCaricaFirmware.Text = "Load Firmware"
        Me.ButtonCaricaFirmware.UseVisualStyleBackColor = True
        '
        'TextBoxFile
        '
        Me.TextBoxFile.Location = New System.Drawing.Point(259, 560)
        Me.TextBoxFile.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxFile.Name = "TextBoxFile"
        Me.TextBoxFile.Size = New System.Drawing.Size(739, 30)
        Me.TextBoxFile.TabIndex = 25
        '
        'ButtonFirmware
        '
        Me.ButtonFirmware.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFirmware.Location = New System.Drawing.Point(29, 558)
        Me.ButtonFirmware.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonFirmware.Name = "ButtonFirmware"
        Me.ButtonFirmware.Size = New System.Drawing.Size(221, 34)
        Me.ButtonFirmware.TabIndex = 24
        Me.ButtonFirmware.Text = "Open Firmware file"
        Me.ButtonFirmware.UseVisualStyleBackColor = True
        '
        'TextBoxDelayDeadMan
        '
        Me.TextBoxDelayDeadMan.Location = New System.Drawing.Point(325, 375)
        Me.TextBoxDelayDeadMan.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxDelayDeadMan.Name = "TextBoxDelayDeadMan"
        Me.TextBoxDelayDeadMan.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxDelayDeadMan.TabIndex = 23
        Me.TextBoxDelayDeadMan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelDelayDeadMan
        '
        Me.LabelDelayDeadMan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDelayDeadMan.Location = New System.Drawing.Point(25, 377)
        Me.LabelDelayDeadMan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDelayDeadMan.Name = "LabelDelayDeadMan"
        Me.LabelDelayDeadMan.Size = New System.Drawing.Size(275, 23)
        Me.LabelDelayDeadMan.TabIndex = 22
        Me.LabelDelayDeadMan.Text = "Dead Man Delay"
        '
        'ButtonTestMode
        '
        Me.ButtonTestMode.Location = New System.Drawing.Point(595, 27)
        Me.ButtonTestMode.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonTestMode.Name = "ButtonTestMode"
        Me.ButtonTestMode.Size = New System.Drawing.Size(404, 106)
        Me.ButtonTestMode.TabIndex = 21
        Me.ButtonTestMode.Text = "TEST MODE"
        Me.ButtonTestMode.UseVisualStyleBackColor = True
        '
        'TextBoxAttRidPotenza
        '
        Me.TextBoxAttRidPotenza.Location = New System.Drawing.Point(325, 321)
        Me.TextBoxAttRidPotenza.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAttRidPotenza.Name = "TextBoxAttRidPotenza"
        Me.TextBoxAttRidPotenza.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxAttRidPotenza.TabIndex = 20
        Me.TextBoxAttRidPotenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelAttRidPotenza
        '
        Me.LabelAttRidPotenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAttRidPotenza.Location = New System.Drawing.Point(25, 322)
        Me.LabelAttRidPotenza.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAttRidPotenza.Name = "LabelAttRidPotenza"
        Me.LabelAttRidPotenza.Size = New System.Drawing.Size(275, 23)
        Me.LabelAttRidPotenza.TabIndex = 19
        Me.LabelAttRidPotenza.Text = "EV Anti-Stall ON"
        '
        'TextBoxDisRidPotenza
        '
        Me.TextBoxDisRidPotenza.Location = New System.Drawing.Point(325, 282)
        Me.TextBoxDisRidPotenza.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxDisRidPotenza.Name = "TextBoxDisRidPotenza"
        Me.TextBoxDisRidPotenza.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxDisRidPotenza.TabIndex = 18
        Me.TextBoxDisRidPotenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelDisRidPotenza
        '
        Me.LabelDisRidPotenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDisRidPotenza.Location = New System.Drawing.Point(25, 283)
        Me.LabelDisRidPotenza.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDisRidPotenza.Name = "LabelDisRidPotenza"
        Me.LabelDisRidPotenza.Size = New System.Drawing.Size(275, 23)
        Me.LabelDisRidPotenza.TabIndex = 17
        Me.LabelDisRidPotenza.Text = "EV Anti-Stall OFF"
        '
        'TextBoxDecRPM
        '
        Me.TextBoxDecRPM.Location = New System.Drawing.Point(325, 239)
        Me.TextBoxDecRPM.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxDecRPM.Name = "TextBoxDecRPM"
        Me.TextBoxDecRPM.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxDecRPM.TabIndex = 16
        Me.TextBoxDecRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelDecRPM
        '
        Me.LabelDecRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDecRPM.Location = New System.Drawing.Point(25, 240)
        Me.LabelDecRPM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDecRPM.Name = "LabelDecRPM"
        Me.LabelDecRPM.Size = New System.Drawing.Size(275, 23)
        Me.LabelDecRPM.TabIndex = 15
        Me.LabelDecRPM.Text = "Manual Accelerator Decrease"
        '
        'TextBoxIncRPM
        '
        Me.TextBoxIncRPM.Location = New System.Drawing.Point(325, 199)
        Me.TextBoxIncRPM.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxIncRPM.Name = "TextBoxIncRPM"
        Me.TextBoxIncRPM.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxIncRPM.TabIndex = 14
        Me.TextBoxIncRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelIncRPM
        '
        Me.LabelIncRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIncRPM.Location = New System.Drawing.Point(25, 201)
        Me.LabelIncRPM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelIncRPM.Name = "LabelIncRPM"
        Me.LabelIncRPM.Size = New System.Drawing.Size(275, 23)
        Me.LabelIncRPM.TabIndex = 13
        Me.LabelIncRPM.Text = "Manual Accelerator Increase"
        '
        'TextBoxPedaleAccMax
        '
        Me.TextBoxPedaleAccMax.Location = New System.Drawing.Point(325, 140)
        Me.TextBoxPedaleAccMax.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxPedaleAccMax.Name = "TextBoxPedaleAccMax"
        Me.TextBoxPedaleAccMax.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxPedaleAccMax.TabIndex = 12
        Me.TextBoxPedaleAccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelPedaleAccMax
        '
        Me.LabelPedaleAccMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPedaleAccMax.Location = New System.Drawing.Point(25, 142)
        Me.LabelPedaleAccMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPedaleAccMax.Name = "LabelPedaleAccMax"
        Me.LabelPedaleAccMax.Size = New System.Drawing.Size(275, 23)
        Me.LabelPedaleAccMax.TabIndex = 11
        Me.LabelPedaleAccMax.Text = "Drive Pedal Max %"
        '
        'TextBoxPedaleAccMin
        '
        Me.TextBoxPedaleAccMin.Location = New System.Drawing.Point(325, 101)
        Me.TextBoxPedaleAccMin.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxPedaleAccMin.Name = "TextBoxPedaleAccMin"
        Me.TextBoxPedaleAccMin.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxPedaleAccMin.TabIndex = 10
        Me.TextBoxPedaleAccMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelPedaleAccMin
        '
        Me.LabelPedaleAccMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPedaleAccMin.Location = New System.Drawing.Point(25, 102)
        Me.LabelPedaleAccMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPedaleAccMin.Name = "LabelPedaleAccMin"
        Me.LabelPedaleAccMin.Size = New System.Drawing.Size(275, 23)
        Me.LabelPedaleAccMin.TabIndex = 9
        Me.LabelPedaleAccMin.Text = "Drive Pedal Min %"
        '
        'TextBoxSlowMotion_S
        '
        Me.TextBoxSlowMotion_S.Location = New System.Drawing.Point(325, 33)
        Me.TextBoxSlowMotion_S.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxSlowMotion_S.Name = "TextBoxSlowMotion_S"
        Me.TextBoxSlowMotion_S.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxSlowMotion_S.TabIndex = 8
        Me.TextBoxSlowMotion_S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelSlowMotion_S
        '
        Me.LabelSlowMotion_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlowMotion_S.Location = New System.Drawing.Point(25, 34)
        Me.LabelSlowMotion_S.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSlowMotion_S.Name = "LabelSlowMotion_S"
        Me.LabelSlowMotion_S.Size = New System.Drawing.Size(153, 23)
        Me.LabelSlowMotion_S.TabIndex = 7
        Me.LabelSlowMotion_S.Text = "Slow Motion %"
        '
        'TabPageValues
        '
        Me.TabPageValues.Controls.Add(Me.TextBoxVer)
        Me.TabPageValues.Controls.Add(Me.LabelVer)
        Me.TabPageValues.Controls.Add(Me.TextBoxVAssBat)
        Me.TabPageValues.Controls.Add(Me.LabelAssBat)
        Me.TabPageValues.Controls.Add(Me.TextBoxVJoystick)
        Me.TabPageValues.Controls.Add(Me.LabelVJoystick)
        Me.TabPageValues.Controls.Add(Me.TextBoxVBat)
        Me.TabPageValues.Controls.Add(Me.LabelVBat)
        Me.TabPageValues.Controls.Add(Me.GroupBoxAccelerator)
        Me.TabPageValues.Controls.Add(Me.GroupBoxIO)
        Me.TabPageValues.Controls.Add(Me.GroupBoxValves)
        Me.TabPageValues.Controls.Add(Me.GroupBoxJoystickVal)
        Me.TabPageValues.Location = New System.Drawing.Point(4, 25)
        Me.TabPageValues.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageValues.Name = "TabPageValues"
        Me.TabPageValues.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageValues.Size = New System.Drawing.Size(1051, 716)
        Me.TabPageValues.TabIndex = 1
        Me.TabPageValues.Text = "Read Values"
        Me.TabPageValues.UseVisualStyleBackColor = True
        '
        'TextBoxVer
        '
        Me.TextBoxVer.Location = New System.Drawing.Point(528, 636)
        Me.TextBoxVer.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxVer.Name = "TextBoxVer"
        Me.TextBoxVer.ReadOnly = True
        Me.TextBoxVer.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxVer.TabIndex = 20
        Me.TextBoxVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelVer
        '
        Me.LabelVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVer.Location = New System.Drawing.Point(361, 636)
        Me.LabelVer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVer.Name = "LabelVer"
        Me.LabelVer.Size = New System.Drawing.Size(145, 23)
        Me.LabelVer.TabIndex = 19
        Me.LabelVer.Text = "Firmware Ver."
        Me.LabelVer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBoxVAssBat
        '
        Me.TextBoxVAssBat.Location = New System.Drawing.Point(196, 638)
        Me.TextBoxVAssBat.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxVAssBat.Name = "TextBoxVAssBat"
        Me.TextBoxVAssBat.ReadOnly = True
        Me.TextBoxVAssBat.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxVAssBat.TabIndex = 18
        Me.TextBoxVAssBat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelAssBat
        '
        Me.LabelAssBat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAssBat.Location = New System.Drawing.Point(15, 639)
        Me.LabelAssBat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAssBat.Name = "LabelAssBat"
        Me.LabelAssBat.Size = New System.Drawing.Size(173, 41)
        Me.LabelAssBat.TabIndex = 17
        Me.LabelAssBat.Text = "Battery Absorption"
        Me.LabelAssBat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBoxVJoystick
        '
        Me.TextBoxVJoystick.Location = New System.Drawing.Point(528, 599)
        Me.TextBoxVJoystick.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxVJoystick.Name = "TextBoxVJoystick"
        Me.TextBoxVJoystick.ReadOnly = True
        Me.TextBoxVJoystick.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxVJoystick.TabIndex = 16
        Me.TextBoxVJoystick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelVJoystick
        '
        Me.LabelVJoystick.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVJoystick.Location = New System.Drawing.Point(375, 601)
        Me.LabelVJoystick.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVJoystick.Name = "LabelVJoystick"
        Me.LabelVJoystick.Size = New System.Drawing.Size(127, 23)
        Me.LabelVJoystick.TabIndex = 15
        Me.LabelVJoystick.Text = "V Joysticks"
        Me.LabelVJoystick.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBoxVBat
        '
        Me.TextBoxVBat.Location = New System.Drawing.Point(196, 601)
        Me.TextBoxVBat.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxVBat.Name = "TextBoxVBat"
        Me.TextBoxVBat.ReadOnly = True
        Me.TextBoxVBat.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxVBat.TabIndex = 14
        Me.TextBoxVBat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelVBat
        '
        Me.LabelVBat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVBat.Location = New System.Drawing.Point(32, 602)
        Me.LabelVBat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVBat.Name = "LabelVBat"
        Me.LabelVBat.Size = New System.Drawing.Size(156, 23)
        Me.LabelVBat.TabIndex = 4
        Me.LabelVBat.Text = "Voltage Battery"
        Me.LabelVBat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxAccelerator
        '
        Me.GroupBoxAccelerator.Controls.Add(Me.CheckBoxTest_Stacco)
        Me.GroupBoxAccelerator.Controls.Add(Me.TextBoxAssVStaccoTx)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelVAccManualeR)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelVAccManuale)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelVStaccoTx)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelVIsochronous)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelVDroop)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelStaccoTx)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelIsochronous)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelDroop)
        Me.GroupBoxAccelerator.Controls.Add(Me.TextBoxNumeroGiri)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelNGiri)
        Me.GroupBoxAccelerator.Controls.Add(Me.TextBoxPedaleR)
        Me.GroupBoxAccelerator.Controls.Add(Me.TextBoxPedale)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelAccManualeR)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelAccManuale)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelPedaleR)
        Me.GroupBoxAccelerator.Controls.Add(Me.LabelPedale)
        Me.GroupBoxAccelerator.Location = New System.Drawing.Point(20, 375)
        Me.GroupBoxAccelerator.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxAccelerator.Name = "GroupBoxAccelerator"
        Me.GroupBoxAccelerator.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxAccelerator.Size = New System.Drawing.Size(659, 199)
        Me.GroupBoxAccelerator.TabIndex = 3
        Me.GroupBoxAccelerator.TabStop = False
        Me.GroupBoxAccelerator.Text = "Accelerator"
        '
        'CheckBoxTest_Stacco
        '
        Me.CheckBoxTest_Stacco.Location = New System.Drawing.Point(485, 113)
        Me.CheckBoxTest_Stacco.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_Stacco.Name = "CheckBoxTest_Stacco"
        Me.CheckBoxTest_Stacco.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_Stacco.TabIndex = 26
        Me.CheckBoxTest_Stacco.UseVisualStyleBackColor = True
        Me.CheckBoxTest_Stacco.Visible = False
        '
        'TextBoxAssVStaccoTx
        '
        Me.TextBoxAssVStaccoTx.Location = New System.Drawing.Point(577, 116)
        Me.TextBoxAssVStaccoTx.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAssVStaccoTx.Name = "TextBoxAssVStaccoTx"
        Me.TextBoxAssVStaccoTx.ReadOnly = True
        Me.TextBoxAssVStaccoTx.Size = New System.Drawing.Size(75, 22)
        Me.TextBoxAssVStaccoTx.TabIndex = 25
        Me.TextBoxAssVStaccoTx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelVAccManualeR
        '
        Me.LabelVAccManualeR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVAccManualeR.Location = New System.Drawing.Point(520, 159)
        Me.LabelVAccManualeR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVAccManualeR.Name = "LabelVAccManualeR"
        Me.LabelVAccManualeR.Size = New System.Drawing.Size(49, 23)
        Me.LabelVAccManualeR.TabIndex = 21
        Me.LabelVAccManualeR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVAccManuale
        '
        Me.LabelVAccManuale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVAccManuale.Location = New System.Drawing.Point(207, 159)
        Me.LabelVAccManuale.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVAccManuale.Name = "LabelVAccManuale"
        Me.LabelVAccManuale.Size = New System.Drawing.Size(49, 23)
        Me.LabelVAccManuale.TabIndex = 20
        Me.LabelVAccManuale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVStaccoTx
        '
        Me.LabelVStaccoTx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVStaccoTx.Location = New System.Drawing.Point(520, 116)
        Me.LabelVStaccoTx.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVStaccoTx.Name = "LabelVStaccoTx"
        Me.LabelVStaccoTx.Size = New System.Drawing.Size(49, 23)
        Me.LabelVStaccoTx.TabIndex = 19
        Me.LabelVStaccoTx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVIsochronous
        '
        Me.LabelVIsochronous.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVIsochronous.Location = New System.Drawing.Point(520, 65)
        Me.LabelVIsochronous.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVIsochronous.Name = "LabelVIsochronous"
        Me.LabelVIsochronous.Size = New System.Drawing.Size(49, 23)
        Me.LabelVIsochronous.TabIndex = 18
        Me.LabelVIsochronous.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVDroop
        '
        Me.LabelVDroop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVDroop.Location = New System.Drawing.Point(520, 27)
        Me.LabelVDroop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVDroop.Name = "LabelVDroop"
        Me.LabelVDroop.Size = New System.Drawing.Size(49, 23)
        Me.LabelVDroop.TabIndex = 17
        Me.LabelVDroop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelStaccoTx
        '
        Me.LabelStaccoTx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStaccoTx.Location = New System.Drawing.Point(307, 116)
        Me.LabelStaccoTx.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelStaccoTx.Name = "LabelStaccoTx"
        Me.LabelStaccoTx.Size = New System.Drawing.Size(170, 23)
        Me.LabelStaccoTx.TabIndex = 16
        Me.LabelStaccoTx.Text = "Trasmission Cut"
        Me.LabelStaccoTx.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelIsochronous
        '
        Me.LabelIsochronous.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIsochronous.Location = New System.Drawing.Point(289, 65)
        Me.LabelIsochronous.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelIsochronous.Name = "LabelIsochronous"
        Me.LabelIsochronous.Size = New System.Drawing.Size(231, 25)
        Me.LabelIsochronous.TabIndex = 15
        Me.LabelIsochronous.Text = "Manual Accelerator Governor"
        Me.LabelIsochronous.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelDroop
        '
        Me.LabelDroop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDroop.Location = New System.Drawing.Point(332, 26)
        Me.LabelDroop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDroop.Name = "LabelDroop"
        Me.LabelDroop.Size = New System.Drawing.Size(168, 28)
        Me.LabelDroop.TabIndex = 14
        Me.LabelDroop.Text = "Drive Pedal Governor"
        Me.LabelDroop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBoxNumeroGiri
        '
        Me.TextBoxNumeroGiri.Location = New System.Drawing.Point(176, 116)
        Me.TextBoxNumeroGiri.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxNumeroGiri.Name = "TextBoxNumeroGiri"
        Me.TextBoxNumeroGiri.ReadOnly = True
        Me.TextBoxNumeroGiri.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxNumeroGiri.TabIndex = 13
        Me.TextBoxNumeroGiri.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelNGiri
        '
        Me.LabelNGiri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNGiri.Location = New System.Drawing.Point(23, 117)
        Me.LabelNGiri.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelNGiri.Name = "LabelNGiri"
        Me.LabelNGiri.Size = New System.Drawing.Size(132, 23)
        Me.LabelNGiri.TabIndex = 10
        Me.LabelNGiri.Text = "Engine RPM"
        Me.LabelNGiri.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBoxPedaleR
        '
        Me.TextBoxPedaleR.Location = New System.Drawing.Point(176, 64)
        Me.TextBoxPedaleR.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxPedaleR.Name = "TextBoxPedaleR"
        Me.TextBoxPedaleR.ReadOnly = True
        Me.TextBoxPedaleR.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxPedaleR.TabIndex = 7
        Me.TextBoxPedaleR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxPedale
        '
        Me.TextBoxPedale.Location = New System.Drawing.Point(176, 27)
        Me.TextBoxPedale.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxPedale.Name = "TextBoxPedale"
        Me.TextBoxPedale.ReadOnly = True
        Me.TextBoxPedale.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxPedale.TabIndex = 6
        Me.TextBoxPedale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelAccManualeR
        '
        Me.LabelAccManualeR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAccManualeR.Location = New System.Drawing.Point(341, 159)
        Me.LabelAccManualeR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAccManualeR.Name = "LabelAccManualeR"
        Me.LabelAccManualeR.Size = New System.Drawing.Size(113, 23)
        Me.LabelAccManualeR.TabIndex = 3
        Me.LabelAccManualeR.Text = "RPM +"
        Me.LabelAccManualeR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelAccManuale
        '
        Me.LabelAccManuale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAccManuale.Location = New System.Drawing.Point(23, 159)
        Me.LabelAccManuale.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAccManuale.Name = "LabelAccManuale"
        Me.LabelAccManuale.Size = New System.Drawing.Size(132, 23)
        Me.LabelAccManuale.TabIndex = 2
        Me.LabelAccManuale.Text = "RPM -"
        Me.LabelAccManuale.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPedaleR
        '
        Me.LabelPedaleR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPedaleR.Location = New System.Drawing.Point(0, 65)
        Me.LabelPedaleR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPedaleR.Name = "LabelPedaleR"
        Me.LabelPedaleR.Size = New System.Drawing.Size(160, 23)
        Me.LabelPedaleR.TabIndex = 1
        Me.LabelPedaleR.Text = "Drive Pedal Red"
        Me.LabelPedaleR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPedale
        '
        Me.LabelPedale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPedale.Location = New System.Drawing.Point(23, 31)
        Me.LabelPedale.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPedale.Name = "LabelPedale"
        Me.LabelPedale.Size = New System.Drawing.Size(113, 23)
        Me.LabelPedale.TabIndex = 0
        Me.LabelPedale.Text = "Drive Pedal"
        Me.LabelPedale.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxIO
        '
        Me.GroupBoxIO.Controls.Add(Me.LabelVEVBoom)
        Me.GroupBoxIO.Controls.Add(Me.LabelEVBoom)
        Me.GroupBoxIO.Controls.Add(Me.CheckBoxTest_RidPotenza)
        Me.GroupBoxIO.Controls.Add(Me.TextBoxAssVRidPotenza)
        Me.GroupBoxIO.Controls.Add(Me.LabelVRidPotenza)
        Me.GroupBoxIO.Controls.Add(Me.LabelRidPotenza)
        Me.GroupBoxIO.Controls.Add(Me.CheckBoxTest_FaultLamp)
        Me.GroupBoxIO.Controls.Add(Me.CheckBoxTest_SVM)
        Me.GroupBoxIO.Controls.Add(Me.CheckBoxTest_SDM)
        Me.GroupBoxIO.Controls.Add(Me.CheckBoxTest_Blocco)
        Me.GroupBoxIO.Controls.Add(Me.TextBoxAssVBloccoAcc)
        Me.GroupBoxIO.Controls.Add(Me.LabelVBloccoAcc)
        Me.GroupBoxIO.Controls.Add(Me.LabelBloccoAcc)
        Me.GroupBoxIO.Controls.Add(Me.TextBoxAssVFaultLamp)
        Me.GroupBoxIO.Controls.Add(Me.TextBoxAssVSVM)
        Me.GroupBoxIO.Controls.Add(Me.TextBoxAssVSDM)
        Me.GroupBoxIO.Controls.Add(Me.LabelVFaultLamp)
        Me.GroupBoxIO.Controls.Add(Me.LabelFaultLamp)
        Me.GroupBoxIO.Controls.Add(Me.LabelVAbFNR)
        Me.GroupBoxIO.Controls.Add(Me.LabelAbFNR)
        Me.GroupBoxIO.Controls.Add(Me.LabelVSVM)
        Me.GroupBoxIO.Controls.Add(Me.LabelVSDM)
        Me.GroupBoxIO.Controls.Add(Me.LabelVPTOLed)
        Me.GroupBoxIO.Controls.Add(Me.LabelVPTOOutput)
        Me.GroupBoxIO.Controls.Add(Me.LabelVPTOPulsante)
        Me.GroupBoxIO.Controls.Add(Me.LabelVDMPulsante)
        Me.GroupBoxIO.Controls.Add(Me.LabelVDMCapacitivo)
        Me.GroupBoxIO.Controls.Add(Me.LabelVMicroAsta)
        Me.GroupBoxIO.Controls.Add(Me.LabelVSlowMotion)
        Me.GroupBoxIO.Controls.Add(Me.LabelVCutOff2)
        Me.GroupBoxIO.Controls.Add(Me.LabelVCutOff1)
        Me.GroupBoxIO.Controls.Add(Me.LabelSVM)
        Me.GroupBoxIO.Controls.Add(Me.LabelSDM)
        Me.GroupBoxIO.Controls.Add(Me.LabelPTOLed)
        Me.GroupBoxIO.Controls.Add(Me.LabelPTOOutput)
        Me.GroupBoxIO.Controls.Add(Me.LabelPTOPulsante)
        Me.GroupBoxIO.Controls.Add(Me.LabelDMPulsante)
        Me.GroupBoxIO.Controls.Add(Me.LabelDMCapacitivo)
        Me.GroupBoxIO.Controls.Add(Me.LabelMicroAsta)
        Me.GroupBoxIO.Controls.Add(Me.LabelSlowMotion)
        Me.GroupBoxIO.Controls.Add(Me.LabelCutOff2)
        Me.GroupBoxIO.Controls.Add(Me.LabelCutOff1)
        Me.GroupBoxIO.Location = New System.Drawing.Point(689, 18)
        Me.GroupBoxIO.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxIO.Name = "GroupBoxIO"
        Me.GroupBoxIO.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxIO.Size = New System.Drawing.Size(343, 676)
        Me.GroupBoxIO.TabIndex = 2
        Me.GroupBoxIO.TabStop = False
        Me.GroupBoxIO.Text = "Inputs / Outputs"
        '
        'LabelVEVBoom
        '
        Me.LabelVEVBoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVEVBoom.Location = New System.Drawing.Point(184, 617)
        Me.LabelVEVBoom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVEVBoom.Name = "LabelVEVBoom"
        Me.LabelVEVBoom.Size = New System.Drawing.Size(49, 23)
        Me.LabelVEVBoom.TabIndex = 51
        Me.LabelVEVBoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEVBoom
        '
        Me.LabelEVBoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEVBoom.Location = New System.Drawing.Point(23, 619)
        Me.LabelEVBoom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelEVBoom.Name = "LabelEVBoom"
        Me.LabelEVBoom.Size = New System.Drawing.Size(113, 23)
        Me.LabelEVBoom.TabIndex = 50
        Me.LabelEVBoom.Text = "EV Boom"
        Me.LabelEVBoom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBoxTest_RidPotenza
        '
        Me.CheckBoxTest_RidPotenza.Location = New System.Drawing.Point(155, 570)
        Me.CheckBoxTest_RidPotenza.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_RidPotenza.Name = "CheckBoxTest_RidPotenza"
        Me.CheckBoxTest_RidPotenza.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_RidPotenza.TabIndex = 49
        Me.CheckBoxTest_RidPotenza.UseVisualStyleBackColor = True
        Me.CheckBoxTest_RidPotenza.Visible = False
        '
        'TextBoxAssVRidPotenza
        '
        Me.TextBoxAssVRidPotenza.Location = New System.Drawing.Point(241, 570)
        Me.TextBoxAssVRidPotenza.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAssVRidPotenza.Name = "TextBoxAssVRidPotenza"
        Me.TextBoxAssVRidPotenza.ReadOnly = True
        Me.TextBoxAssVRidPotenza.Size = New System.Drawing.Size(75, 22)
        Me.TextBoxAssVRidPotenza.TabIndex = 48
        Me.TextBoxAssVRidPotenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelVRidPotenza
        '
        Me.LabelVRidPotenza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVRidPotenza.Location = New System.Drawing.Point(184, 571)
        Me.LabelVRidPotenza.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVRidPotenza.Name = "LabelVRidPotenza"
        Me.LabelVRidPotenza.Size = New System.Drawing.Size(49, 23)
        Me.LabelVRidPotenza.TabIndex = 47
        Me.LabelVRidPotenza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRidPotenza
        '
        Me.LabelRidPotenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRidPotenza.Location = New System.Drawing.Point(23, 574)
        Me.LabelRidPotenza.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelRidPotenza.Name = "LabelRidPotenza"
        Me.LabelRidPotenza.Size = New System.Drawing.Size(124, 23)
        Me.LabelRidPotenza.TabIndex = 46
        Me.LabelRidPotenza.Text = "EV Anti-Stall"
        Me.LabelRidPotenza.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBoxTest_FaultLamp
        '
        Me.CheckBoxTest_FaultLamp.Location = New System.Drawing.Point(155, 517)
        Me.CheckBoxTest_FaultLamp.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_FaultLamp.Name = "CheckBoxTest_FaultLamp"
        Me.CheckBoxTest_FaultLamp.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_FaultLamp.TabIndex = 45
        Me.CheckBoxTest_FaultLamp.UseVisualStyleBackColor = True
        Me.CheckBoxTest_FaultLamp.Visible = False
        '
        'CheckBoxTest_SVM
        '
        Me.CheckBoxTest_SVM.Location = New System.Drawing.Point(155, 436)
        Me.CheckBoxTest_SVM.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_SVM.Name = "CheckBoxTest_SVM"
        Me.CheckBoxTest_SVM.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_SVM.TabIndex = 44
        Me.CheckBoxTest_SVM.UseVisualStyleBackColor = True
        Me.CheckBoxTest_SVM.Visible = False
        '
        'CheckBoxTest_SDM
        '
        Me.CheckBoxTest_SDM.Location = New System.Drawing.Point(155, 399)
        Me.CheckBoxTest_SDM.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_SDM.Name = "CheckBoxTest_SDM"
        Me.CheckBoxTest_SDM.Size = New System.Drawing.Size(24, 30)
        Me.CheckBoxTest_SDM.TabIndex = 43
        Me.CheckBoxTest_SDM.UseVisualStyleBackColor = True
        Me.CheckBoxTest_SDM.Visible = False
        '
        'CheckBoxTest_Blocco
        '
        Me.CheckBoxTest_Blocco.Location = New System.Drawing.Point(155, 356)
        Me.CheckBoxTest_Blocco.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_Blocco.Name = "CheckBoxTest_Blocco"
        Me.CheckBoxTest_Blocco.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_Blocco.TabIndex = 42
        Me.CheckBoxTest_Blocco.UseVisualStyleBackColor = True
        Me.CheckBoxTest_Blocco.Visible = False
        '
        'TextBoxAssVBloccoAcc
        '
        Me.TextBoxAssVBloccoAcc.Location = New System.Drawing.Point(241, 358)
        Me.TextBoxAssVBloccoAcc.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAssVBloccoAcc.Name = "TextBoxAssVBloccoAcc"
        Me.TextBoxAssVBloccoAcc.ReadOnly = True
        Me.TextBoxAssVBloccoAcc.Size = New System.Drawing.Size(75, 22)
        Me.TextBoxAssVBloccoAcc.TabIndex = 41
        Me.TextBoxAssVBloccoAcc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelVBloccoAcc
        '
        Me.LabelVBloccoAcc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVBloccoAcc.Location = New System.Drawing.Point(184, 359)
        Me.LabelVBloccoAcc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVBloccoAcc.Name = "LabelVBloccoAcc"
        Me.LabelVBloccoAcc.Size = New System.Drawing.Size(49, 23)
        Me.LabelVBloccoAcc.TabIndex = 40
        Me.LabelVBloccoAcc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelBloccoAcc
        '
        Me.LabelBloccoAcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBloccoAcc.Location = New System.Drawing.Point(11, 348)
        Me.LabelBloccoAcc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelBloccoAcc.Name = "LabelBloccoAcc"
        Me.LabelBloccoAcc.Size = New System.Drawing.Size(139, 46)
        Me.LabelBloccoAcc.TabIndex = 39
        Me.LabelBloccoAcc.Text = "Enable Quick Coupling"
        Me.LabelBloccoAcc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBoxAssVFaultLamp
        '
        Me.TextBoxAssVFaultLamp.Location = New System.Drawing.Point(241, 519)
        Me.TextBoxAssVFaultLamp.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAssVFaultLamp.Name = "TextBoxAssVFaultLamp"
        Me.TextBoxAssVFaultLamp.ReadOnly = True
        Me.TextBoxAssVFaultLamp.Size = New System.Drawing.Size(75, 22)
        Me.TextBoxAssVFaultLamp.TabIndex = 38
        Me.TextBoxAssVFaultLamp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxAssVFaultLamp.Visible = False
        '
        'TextBoxAssVSVM
        '
        Me.TextBoxAssVSVM.Location = New System.Drawing.Point(241, 438)
        Me.TextBoxAssVSVM.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAssVSVM.Name = "TextBoxAssVSVM"
        Me.TextBoxAssVSVM.ReadOnly = True
        Me.TextBoxAssVSVM.Size = New System.Drawing.Size(75, 22)
        Me.TextBoxAssVSVM.TabIndex = 37
        Me.TextBoxAssVSVM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxAssVSDM
        '
        Me.TextBoxAssVSDM.Location = New System.Drawing.Point(241, 401)
        Me.TextBoxAssVSDM.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAssVSDM.Name = "TextBoxAssVSDM"
        Me.TextBoxAssVSDM.ReadOnly = True
        Me.TextBoxAssVSDM.Size = New System.Drawing.Size(75, 22)
        Me.TextBoxAssVSDM.TabIndex = 36
        Me.TextBoxAssVSDM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelVFaultLamp
        '
        Me.LabelVFaultLamp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVFaultLamp.Location = New System.Drawing.Point(184, 521)
        Me.LabelVFaultLamp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVFaultLamp.Name = "LabelVFaultLamp"
        Me.LabelVFaultLamp.Size = New System.Drawing.Size(49, 23)
        Me.LabelVFaultLamp.TabIndex = 35
        Me.LabelVFaultLamp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelVFaultLamp.Visible = False
        '
        'LabelFaultLamp
        '
        Me.LabelFaultLamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFaultLamp.Location = New System.Drawing.Point(23, 523)
        Me.LabelFaultLamp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelFaultLamp.Name = "LabelFaultLamp"
        Me.LabelFaultLamp.Size = New System.Drawing.Size(124, 23)
        Me.LabelFaultLamp.TabIndex = 34
        Me.LabelFaultLamp.Text = "FaultLamp"
        Me.LabelFaultLamp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelFaultLamp.Visible = False
        '
        'LabelVAbFNR
        '
        Me.LabelVAbFNR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVAbFNR.Location = New System.Drawing.Point(184, 482)
        Me.LabelVAbFNR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVAbFNR.Name = "LabelVAbFNR"
        Me.LabelVAbFNR.Size = New System.Drawing.Size(49, 23)
        Me.LabelVAbFNR.TabIndex = 33
        Me.LabelVAbFNR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelAbFNR
        '
        Me.LabelAbFNR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAbFNR.Location = New System.Drawing.Point(23, 485)
        Me.LabelAbFNR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAbFNR.Name = "LabelAbFNR"
        Me.LabelAbFNR.Size = New System.Drawing.Size(124, 23)
        Me.LabelAbFNR.TabIndex = 32
        Me.LabelAbFNR.Text = "FNR Enable"
        Me.LabelAbFNR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelVSVM
        '
        Me.LabelVSVM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVSVM.Location = New System.Drawing.Point(184, 439)
        Me.LabelVSVM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVSVM.Name = "LabelVSVM"
        Me.LabelVSVM.Size = New System.Drawing.Size(49, 23)
        Me.LabelVSVM.TabIndex = 31
        Me.LabelVSVM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVSDM
        '
        Me.LabelVSDM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVSDM.Location = New System.Drawing.Point(184, 402)
        Me.LabelVSDM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVSDM.Name = "LabelVSDM"
        Me.LabelVSDM.Size = New System.Drawing.Size(49, 23)
        Me.LabelVSDM.TabIndex = 30
        Me.LabelVSDM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVPTOLed
        '
        Me.LabelVPTOLed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVPTOLed.Location = New System.Drawing.Point(184, 314)
        Me.LabelVPTOLed.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVPTOLed.Name = "LabelVPTOLed"
        Me.LabelVPTOLed.Size = New System.Drawing.Size(49, 23)
        Me.LabelVPTOLed.TabIndex = 29
        Me.LabelVPTOLed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVPTOOutput
        '
        Me.LabelVPTOOutput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVPTOOutput.Location = New System.Drawing.Point(184, 279)
        Me.LabelVPTOOutput.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVPTOOutput.Name = "LabelVPTOOutput"
        Me.LabelVPTOOutput.Size = New System.Drawing.Size(49, 23)
        Me.LabelVPTOOutput.TabIndex = 28
        Me.LabelVPTOOutput.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVPTOPulsante
        '
        Me.LabelVPTOPulsante.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVPTOPulsante.Location = New System.Drawing.Point(184, 244)
        Me.LabelVPTOPulsante.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVPTOPulsante.Name = "LabelVPTOPulsante"
        Me.LabelVPTOPulsante.Size = New System.Drawing.Size(49, 23)
        Me.LabelVPTOPulsante.TabIndex = 27
        Me.LabelVPTOPulsante.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVDMPulsante
        '
        Me.LabelVDMPulsante.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVDMPulsante.Location = New System.Drawing.Point(184, 175)
        Me.LabelVDMPulsante.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVDMPulsante.Name = "LabelVDMPulsante"
        Me.LabelVDMPulsante.Size = New System.Drawing.Size(49, 23)
        Me.LabelVDMPulsante.TabIndex = 25
        Me.LabelVDMPulsante.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVDMCapacitivo
        '
        Me.LabelVDMCapacitivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVDMCapacitivo.Location = New System.Drawing.Point(184, 142)
        Me.LabelVDMCapacitivo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVDMCapacitivo.Name = "LabelVDMCapacitivo"
        Me.LabelVDMCapacitivo.Size = New System.Drawing.Size(49, 23)
        Me.LabelVDMCapacitivo.TabIndex = 24
        Me.LabelVDMCapacitivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVMicroAsta
        '
        Me.LabelVMicroAsta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVMicroAsta.Location = New System.Drawing.Point(267, 26)
        Me.LabelVMicroAsta.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVMicroAsta.Name = "LabelVMicroAsta"
        Me.LabelVMicroAsta.Size = New System.Drawing.Size(49, 23)
        Me.LabelVMicroAsta.TabIndex = 22
        Me.LabelVMicroAsta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelVMicroAsta.Visible = False
        '
        'LabelVSlowMotion
        '
        Me.LabelVSlowMotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVSlowMotion.Location = New System.Drawing.Point(184, 98)
        Me.LabelVSlowMotion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVSlowMotion.Name = "LabelVSlowMotion"
        Me.LabelVSlowMotion.Size = New System.Drawing.Size(49, 23)
        Me.LabelVSlowMotion.TabIndex = 21
        Me.LabelVSlowMotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVCutOff2
        '
        Me.LabelVCutOff2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVCutOff2.Location = New System.Drawing.Point(184, 64)
        Me.LabelVCutOff2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVCutOff2.Name = "LabelVCutOff2"
        Me.LabelVCutOff2.Size = New System.Drawing.Size(49, 23)
        Me.LabelVCutOff2.TabIndex = 20
        Me.LabelVCutOff2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVCutOff1
        '
        Me.LabelVCutOff1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVCutOff1.Location = New System.Drawing.Point(184, 27)
        Me.LabelVCutOff1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVCutOff1.Name = "LabelVCutOff1"
        Me.LabelVCutOff1.Size = New System.Drawing.Size(49, 23)
        Me.LabelVCutOff1.TabIndex = 19
        Me.LabelVCutOff1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSVM
        '
        Me.LabelSVM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSVM.Location = New System.Drawing.Point(23, 442)
        Me.LabelSVM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSVM.Name = "LabelSVM"
        Me.LabelSVM.Size = New System.Drawing.Size(113, 23)
        Me.LabelSVM.TabIndex = 12
        Me.LabelSVM.Text = "SVM"
        Me.LabelSVM.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelSDM
        '
        Me.LabelSDM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSDM.Location = New System.Drawing.Point(23, 405)
        Me.LabelSDM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSDM.Name = "LabelSDM"
        Me.LabelSDM.Size = New System.Drawing.Size(113, 23)
        Me.LabelSDM.TabIndex = 11
        Me.LabelSDM.Text = "SDM"
        Me.LabelSDM.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPTOLed
        '
        Me.LabelPTOLed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPTOLed.Location = New System.Drawing.Point(8, 316)
        Me.LabelPTOLed.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPTOLed.Name = "LabelPTOLed"
        Me.LabelPTOLed.Size = New System.Drawing.Size(173, 23)
        Me.LabelPTOLed.TabIndex = 10
        Me.LabelPTOLed.Text = "Led continuos oil function"
        Me.LabelPTOLed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPTOOutput
        '
        Me.LabelPTOOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPTOOutput.Location = New System.Drawing.Point(26, 280)
        Me.LabelPTOOutput.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPTOOutput.Name = "LabelPTOOutput"
        Me.LabelPTOOutput.Size = New System.Drawing.Size(153, 23)
        Me.LabelPTOOutput.TabIndex = 9
        Me.LabelPTOOutput.Text = "Cont. Oil Engaged"
        Me.LabelPTOOutput.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPTOPulsante
        '
        Me.LabelPTOPulsante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPTOPulsante.Location = New System.Drawing.Point(11, 226)
        Me.LabelPTOPulsante.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPTOPulsante.Name = "LabelPTOPulsante"
        Me.LabelPTOPulsante.Size = New System.Drawing.Size(171, 47)
        Me.LabelPTOPulsante.TabIndex = 8
        Me.LabelPTOPulsante.Text = "Switch continuos oil function"
        Me.LabelPTOPulsante.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelDMPulsante
        '
        Me.LabelDMPulsante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDMPulsante.Location = New System.Drawing.Point(-3, 177)
        Me.LabelDMPulsante.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDMPulsante.Name = "LabelDMPulsante"
        Me.LabelDMPulsante.Size = New System.Drawing.Size(173, 23)
        Me.LabelDMPulsante.TabIndex = 6
        Me.LabelDMPulsante.Text = "Dead Man Switch"
        Me.LabelDMPulsante.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelDMCapacitivo
        '
        Me.LabelDMCapacitivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDMCapacitivo.Location = New System.Drawing.Point(0, 143)
        Me.LabelDMCapacitivo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDMCapacitivo.Name = "LabelDMCapacitivo"
        Me.LabelDMCapacitivo.Size = New System.Drawing.Size(176, 23)
        Me.LabelDMCapacitivo.TabIndex = 5
        Me.LabelDMCapacitivo.Text = "Dead Man Sensor"
        Me.LabelDMCapacitivo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelMicroAsta
        '
        Me.LabelMicroAsta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMicroAsta.Location = New System.Drawing.Point(251, 54)
        Me.LabelMicroAsta.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelMicroAsta.Name = "LabelMicroAsta"
        Me.LabelMicroAsta.Size = New System.Drawing.Size(84, 46)
        Me.LabelMicroAsta.TabIndex = 3
        Me.LabelMicroAsta.Text = "Micro Asta"
        Me.LabelMicroAsta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelMicroAsta.Visible = False
        '
        'LabelSlowMotion
        '
        Me.LabelSlowMotion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlowMotion.Location = New System.Drawing.Point(23, 101)
        Me.LabelSlowMotion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSlowMotion.Name = "LabelSlowMotion"
        Me.LabelSlowMotion.Size = New System.Drawing.Size(147, 23)
        Me.LabelSlowMotion.TabIndex = 2
        Me.LabelSlowMotion.Text = "Extension Cut"
        Me.LabelSlowMotion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCutOff2
        '
        Me.LabelCutOff2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCutOff2.Location = New System.Drawing.Point(23, 65)
        Me.LabelCutOff2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelCutOff2.Name = "LabelCutOff2"
        Me.LabelCutOff2.Size = New System.Drawing.Size(113, 23)
        Me.LabelCutOff2.TabIndex = 1
        Me.LabelCutOff2.Text = "Cut Off 2"
        Me.LabelCutOff2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCutOff1
        '
        Me.LabelCutOff1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCutOff1.Location = New System.Drawing.Point(23, 31)
        Me.LabelCutOff1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelCutOff1.Name = "LabelCutOff1"
        Me.LabelCutOff1.Size = New System.Drawing.Size(113, 23)
        Me.LabelCutOff1.TabIndex = 0
        Me.LabelCutOff1.Text = "Cut Off 1"
        Me.LabelCutOff1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxValves
        '
        Me.GroupBoxValves.Controls.Add(Me.CheckBoxTest_Reverse)
        Me.GroupBoxValves.Controls.Add(Me.CheckBoxTest_Forward)
        Me.GroupBoxValves.Controls.Add(Me.CheckBoxTest_2B)
        Me.GroupBoxValves.Controls.Add(Me.CheckBoxTest_2A)
        Me.GroupBoxValves.Controls.Add(Me.CheckBoxTest_1B)
        Me.GroupBoxValves.Controls.Add(Me.CheckBoxTest_1A)
        Me.GroupBoxValves.Controls.Add(Me.TextBoxAssVReverse)
        Me.GroupBoxValves.Controls.Add(Me.TextBoxAssVForward)
        Me.GroupBoxValves.Controls.Add(Me.LabelVNPulsante)
        Me.GroupBoxValves.Controls.Add(Me.LabelNPulsante)
        Me.GroupBoxValves.Controls.Add(Me.LabelVLedN)
        Me.GroupBoxValves.Controls.Add(Me.LabelVReverse)
        Me.GroupBoxValves.Controls.Add(Me.LabelVForward)
        Me.GroupBoxValves.Controls.Add(Me.LabelLedN)
        Me.GroupBoxValves.Controls.Add(Me.LabelReverse)
        Me.GroupBoxValves.Controls.Add(Me.LabelForward)
        Me.GroupBoxValves.Controls.Add(Me.TextBox2B)
        Me.GroupBoxValves.Controls.Add(Me.TextBox2A)
        Me.GroupBoxValves.Controls.Add(Me.TextBox1B)
        Me.GroupBoxValves.Controls.Add(Me.TextBox1A)
        Me.GroupBoxValves.Controls.Add(Me.Label2B)
        Me.GroupBoxValves.Controls.Add(Me.Label2A)
        Me.GroupBoxValves.Controls.Add(Me.Label1B)
        Me.GroupBoxValves.Controls.Add(Me.Label1A)
        Me.GroupBoxValves.Location = New System.Drawing.Point(352, 18)
        Me.GroupBoxValves.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxValves.Name = "GroupBoxValves"
        Me.GroupBoxValves.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxValves.Size = New System.Drawing.Size(327, 348)
        Me.GroupBoxValves.TabIndex = 1
        Me.GroupBoxValves.TabStop = False
        Me.GroupBoxValves.Text = "Valves"
        '
        'CheckBoxTest_Reverse
        '
        Me.CheckBoxTest_Reverse.Location = New System.Drawing.Point(141, 235)
        Me.CheckBoxTest_Reverse.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_Reverse.Name = "CheckBoxTest_Reverse"
        Me.CheckBoxTest_Reverse.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_Reverse.TabIndex = 30
        Me.CheckBoxTest_Reverse.UseVisualStyleBackColor = True
        Me.CheckBoxTest_Reverse.Visible = False
        '
        'CheckBoxTest_Forward
        '
        Me.CheckBoxTest_Forward.Location = New System.Drawing.Point(141, 201)
        Me.CheckBoxTest_Forward.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_Forward.Name = "CheckBoxTest_Forward"
        Me.CheckBoxTest_Forward.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_Forward.TabIndex = 29
        Me.CheckBoxTest_Forward.UseVisualStyleBackColor = True
        Me.CheckBoxTest_Forward.Visible = False
        '
        'CheckBoxTest_2B
        '
        Me.CheckBoxTest_2B.Location = New System.Drawing.Point(141, 149)
        Me.CheckBoxTest_2B.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_2B.Name = "CheckBoxTest_2B"
        Me.CheckBoxTest_2B.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_2B.TabIndex = 28
        Me.CheckBoxTest_2B.UseVisualStyleBackColor = True
        Me.CheckBoxTest_2B.Visible = False
        '
        'CheckBoxTest_2A
        '
        Me.CheckBoxTest_2A.Location = New System.Drawing.Point(141, 113)
        Me.CheckBoxTest_2A.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_2A.Name = "CheckBoxTest_2A"
        Me.CheckBoxTest_2A.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_2A.TabIndex = 27
        Me.CheckBoxTest_2A.UseVisualStyleBackColor = True
        Me.CheckBoxTest_2A.Visible = False
        '
        'CheckBoxTest_1B
        '
        Me.CheckBoxTest_1B.Location = New System.Drawing.Point(141, 62)
        Me.CheckBoxTest_1B.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_1B.Name = "CheckBoxTest_1B"
        Me.CheckBoxTest_1B.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_1B.TabIndex = 26
        Me.CheckBoxTest_1B.UseVisualStyleBackColor = True
        Me.CheckBoxTest_1B.Visible = False
        '
        'CheckBoxTest_1A
        '
        Me.CheckBoxTest_1A.Location = New System.Drawing.Point(141, 25)
        Me.CheckBoxTest_1A.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxTest_1A.Name = "CheckBoxTest_1A"
        Me.CheckBoxTest_1A.Size = New System.Drawing.Size(27, 30)
        Me.CheckBoxTest_1A.TabIndex = 25
        Me.CheckBoxTest_1A.UseVisualStyleBackColor = True
        Me.CheckBoxTest_1A.Visible = False
        '
        'TextBoxAssVReverse
        '
        Me.TextBoxAssVReverse.Location = New System.Drawing.Point(233, 238)
        Me.TextBoxAssVReverse.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAssVReverse.Name = "TextBoxAssVReverse"
        Me.TextBoxAssVReverse.ReadOnly = True
        Me.TextBoxAssVReverse.Size = New System.Drawing.Size(75, 22)
        Me.TextBoxAssVReverse.TabIndex = 24
        Me.TextBoxAssVReverse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxAssVForward
        '
        Me.TextBoxAssVForward.Location = New System.Drawing.Point(233, 202)
        Me.TextBoxAssVForward.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAssVForward.Name = "TextBoxAssVForward"
        Me.TextBoxAssVForward.ReadOnly = True
        Me.TextBoxAssVForward.Size = New System.Drawing.Size(75, 22)
        Me.TextBoxAssVForward.TabIndex = 23
        Me.TextBoxAssVForward.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelVNPulsante
        '
        Me.LabelVNPulsante.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVNPulsante.Location = New System.Drawing.Point(176, 309)
        Me.LabelVNPulsante.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVNPulsante.Name = "LabelVNPulsante"
        Me.LabelVNPulsante.Size = New System.Drawing.Size(49, 23)
        Me.LabelVNPulsante.TabIndex = 22
        Me.LabelVNPulsante.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNPulsante
        '
        Me.LabelNPulsante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNPulsante.Location = New System.Drawing.Point(23, 309)
        Me.LabelNPulsante.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelNPulsante.Name = "LabelNPulsante"
        Me.LabelNPulsante.Size = New System.Drawing.Size(113, 23)
        Me.LabelNPulsante.TabIndex = 21
        Me.LabelNPulsante.Text = "Switch N"
        Me.LabelNPulsante.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelVLedN
        '
        Me.LabelVLedN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVLedN.Location = New System.Drawing.Point(176, 273)
        Me.LabelVLedN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVLedN.Name = "LabelVLedN"
        Me.LabelVLedN.Size = New System.Drawing.Size(49, 23)
        Me.LabelVLedN.TabIndex = 20
        Me.LabelVLedN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVReverse
        '
        Me.LabelVReverse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVReverse.Location = New System.Drawing.Point(176, 239)
        Me.LabelVReverse.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVReverse.Name = "LabelVReverse"
        Me.LabelVReverse.Size = New System.Drawing.Size(49, 23)
        Me.LabelVReverse.TabIndex = 19
        Me.LabelVReverse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVForward
        '
        Me.LabelVForward.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVForward.Location = New System.Drawing.Point(176, 203)
        Me.LabelVForward.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelVForward.Name = "LabelVForward"
        Me.LabelVForward.Size = New System.Drawing.Size(49, 23)
        Me.LabelVForward.TabIndex = 18
        Me.LabelVForward.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelLedN
        '
        Me.LabelLedN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLedN.Location = New System.Drawing.Point(23, 273)
        Me.LabelLedN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelLedN.Name = "LabelLedN"
        Me.LabelLedN.Size = New System.Drawing.Size(113, 23)
        Me.LabelLedN.TabIndex = 12
        Me.LabelLedN.Text = "Led N"
        Me.LabelLedN.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelReverse
        '
        Me.LabelReverse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelReverse.Location = New System.Drawing.Point(23, 239)
        Me.LabelReverse.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelReverse.Name = "LabelReverse"
        Me.LabelReverse.Size = New System.Drawing.Size(113, 23)
        Me.LabelReverse.TabIndex = 11
        Me.LabelReverse.Text = "Reverse"
        Me.LabelReverse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelForward
        '
        Me.LabelForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelForward.Location = New System.Drawing.Point(23, 204)
        Me.LabelForward.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelForward.Name = "LabelForward"
        Me.LabelForward.Size = New System.Drawing.Size(113, 23)
        Me.LabelForward.TabIndex = 10
        Me.LabelForward.Text = "Forward"
        Me.LabelForward.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox2B
        '
        Me.TextBox2B.Location = New System.Drawing.Point(176, 151)
        Me.TextBox2B.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2B.Name = "TextBox2B"
        Me.TextBox2B.ReadOnly = True
        Me.TextBox2B.Size = New System.Drawing.Size(107, 22)
        Me.TextBox2B.TabIndex = 9
        Me.TextBox2B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2A
        '
        Me.TextBox2A.Location = New System.Drawing.Point(176, 116)
        Me.TextBox2A.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2A.Name = "TextBox2A"
        Me.TextBox2A.ReadOnly = True
        Me.TextBox2A.Size = New System.Drawing.Size(107, 22)
        Me.TextBox2A.TabIndex = 8
        Me.TextBox2A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1B
        '
        Me.TextBox1B.Location = New System.Drawing.Point(176, 64)
        Me.TextBox1B.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1B.Name = "TextBox1B"
        Me.TextBox1B.ReadOnly = True
        Me.TextBox1B.Size = New System.Drawing.Size(107, 22)
        Me.TextBox1B.TabIndex = 7
        Me.TextBox1B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1A
        '
        Me.TextBox1A.Location = New System.Drawing.Point(176, 27)
        Me.TextBox1A.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1A.Name = "TextBox1A"
        Me.TextBox1A.ReadOnly = True
        Me.TextBox1A.Size = New System.Drawing.Size(107, 22)
        Me.TextBox1A.TabIndex = 6
        Me.TextBox1A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2B
        '
        Me.Label2B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2B.Location = New System.Drawing.Point(8, 151)
        Me.Label2B.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2B.Name = "Label2B"
        Me.Label2B.Size = New System.Drawing.Size(128, 23)
        Me.Label2B.TabIndex = 3
        Me.Label2B.Text = "Aux 2 (2B)"
        Me.Label2B.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2A
        '
        Me.Label2A.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2A.Location = New System.Drawing.Point(8, 117)
        Me.Label2A.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2A.Name = "Label2A"
        Me.Label2A.Size = New System.Drawing.Size(128, 23)
        Me.Label2A.TabIndex = 2
        Me.Label2A.Text = "Aux 1 (2A)"
        Me.Label2A.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1B
        '
        Me.Label1B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1B.Location = New System.Drawing.Point(3, 65)
        Me.Label1B.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1B.Name = "Label1B"
        Me.Label1B.Size = New System.Drawing.Size(151, 23)
        Me.Label1B.TabIndex = 1
        Me.Label1B.Text = "Boom Out (1B)"
        Me.Label1B.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1A
        '
        Me.Label1A.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1A.Location = New System.Drawing.Point(6, 31)
        Me.Label1A.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1A.Name = "Label1A"
        Me.Label1A.Size = New System.Drawing.Size(130, 23)
        Me.Label1A.TabIndex = 0
        Me.Label1A.Text = "Boom In (1A)"
        Me.Label1A.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxJoystickVal
        '
        Me.GroupBoxJoystickVal.Controls.Add(Me.RadioButtonV)
        Me.GroupBoxJoystickVal.Controls.Add(Me.RadioButtonPc)
        Me.GroupBoxJoystickVal.Controls.Add(Me.TextBoxRollerFNRW)
        Me.GroupBoxJoystickVal.Controls.Add(Me.TextBoxRollerFNR)
        Me.GroupBoxJoystickVal.Controls.Add(Me.TextBoxRollerTR)
        Me.GroupBoxJoystickVal.Controls.Add(Me.TextBoxRollerT)
        Me.GroupBoxJoystickVal.Controls.Add(Me.TextBoxRollerWR)
        Me.GroupBoxJoystickVal.Controls.Add(Me.TextBoxRollerW)
        Me.GroupBoxJoystickVal.Controls.Add(Me.LabelRollerFNRW)
        Me.GroupBoxJoystickVal.Controls.Add(Me.LabelRollerFNR)
        Me.GroupBoxJoystickVal.Controls.Add(Me.LabelRollerTR)
        Me.GroupBoxJoystickVal.Controls.Add(Me.LabelRollerT)
        Me.GroupBoxJoystickVal.Controls.Add(Me.LabelRollerWR)
        Me.GroupBoxJoystickVal.Controls.Add(Me.LabelRollerW)
        Me.GroupBoxJoystickVal.Location = New System.Drawing.Point(20, 18)
        Me.GroupBoxJoystickVal.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxJoystickVal.Name = "GroupBoxJoystickVal"
        Me.GroupBoxJoystickVal.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxJoystickVal.Size = New System.Drawing.Size(324, 348)
        Me.GroupBoxJoystickVal.TabIndex = 0
        Me.GroupBoxJoystickVal.TabStop = False
        Me.GroupBoxJoystickVal.Text = "Joysticks Values"
        '
        'RadioButtonV
        '
        Me.RadioButtonV.AutoSize = True
        Me.RadioButtonV.Location = New System.Drawing.Point(125, 311)
        Me.RadioButtonV.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButtonV.Name = "RadioButtonV"
        Me.RadioButtonV.Size = New System.Drawing.Size(105, 21)
        Me.RadioButtonV.TabIndex = 5
        Me.RadioButtonV.Text = "Real Values"
        Me.RadioButtonV.UseVisualStyleBackColor = True
        '
        'RadioButtonPc
        '
        Me.RadioButtonPc.AutoSize = True
        Me.RadioButtonPc.Checked = True
        Me.RadioButtonPc.Location = New System.Drawing.Point(60, 311)
        Me.RadioButtonPc.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButtonPc.Name = "RadioButtonPc"
        Me.RadioButtonPc.Size = New System.Drawing.Size(41, 21)
        Me.RadioButtonPc.TabIndex = 4
        Me.RadioButtonPc.TabStop = True
        Me.RadioButtonPc.Text = "%"
        Me.RadioButtonPc.UseVisualStyleBackColor = True
        '
        'TextBoxRollerFNRW
        '
        Me.TextBoxRollerFNRW.Location = New System.Drawing.Point(201, 251)
        Me.TextBoxRollerFNRW.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxRollerFNRW.Name = "TextBoxRollerFNRW"
        Me.TextBoxRollerFNRW.ReadOnly = True
        Me.TextBoxRollerFNRW.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxRollerFNRW.TabIndex = 11
        Me.TextBoxRollerFNRW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxRollerFNR
        '
        Me.TextBoxRollerFNR.Location = New System.Drawing.Point(201, 215)
        Me.TextBoxRollerFNR.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxRollerFNR.Name = "TextBoxRollerFNR"
        Me.TextBoxRollerFNR.ReadOnly = True
        Me.TextBoxRollerFNR.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxRollerFNR.TabIndex = 10
        Me.TextBoxRollerFNR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxRollerTR
        '
        Me.TextBoxRollerTR.Location = New System.Drawing.Point(201, 151)
        Me.TextBoxRollerTR.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxRollerTR.Name = "TextBoxRollerTR"
        Me.TextBoxRollerTR.ReadOnly = True
        Me.TextBoxRollerTR.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxRollerTR.TabIndex = 9
        Me.TextBoxRollerTR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxRollerT
        '
        Me.TextBoxRollerT.Location = New System.Drawing.Point(201, 117)
        Me.TextBoxRollerT.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxRollerT.Name = "TextBoxRollerT"
        Me.TextBoxRollerT.ReadOnly = True
        Me.TextBoxRollerT.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxRollerT.TabIndex = 8
        Me.TextBoxRollerT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxRollerWR
        '
        Me.TextBoxRollerWR.Location = New System.Drawing.Point(201, 64)
        Me.TextBoxRollerWR.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxRollerWR.Name = "TextBoxRollerWR"
        Me.TextBoxRollerWR.ReadOnly = True
        Me.TextBoxRollerWR.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxRollerWR.TabIndex = 7
        Me.TextBoxRollerWR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxRollerW
        '
        Me.TextBoxRollerW.Location = New System.Drawing.Point(201, 27)
        Me.TextBoxRollerW.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxRollerW.Name = "TextBoxRollerW"
        Me.TextBoxRollerW.ReadOnly = True
        Me.TextBoxRollerW.Size = New System.Drawing.Size(107, 22)
        Me.TextBoxRollerW.TabIndex = 6
        Me.TextBoxRollerW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelRollerFNRW
        '
        Me.LabelRollerFNRW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRollerFNRW.Location = New System.Drawing.Point(8, 251)
        Me.LabelRollerFNRW.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelRollerFNRW.Name = "LabelRollerFNRW"
        Me.LabelRollerFNRW.Size = New System.Drawing.Size(193, 23)
        Me.LabelRollerFNRW.TabIndex = 5
        Me.LabelRollerFNRW.Text = "Roller FNR Red (FNRW)"
        '
        'LabelRollerFNR
        '
        Me.LabelRollerFNR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRollerFNR.Location = New System.Drawing.Point(8, 215)
        Me.LabelRollerFNR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelRollerFNR.Name = "LabelRollerFNR"
        Me.LabelRollerFNR.Size = New System.Drawing.Size(113, 23)
        Me.LabelRollerFNR.TabIndex = 4
        Me.LabelRollerFNR.Text = "Roller FNR"
        '
        'LabelRollerTR
        '
        Me.LabelRollerTR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRollerTR.Location = New System.Drawing.Point(8, 151)
        Me.LabelRollerTR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelRollerTR.Name = "LabelRollerTR"
        Me.LabelRollerTR.Size = New System.Drawing.Size(193, 23)
        Me.LabelRollerTR.TabIndex = 3
        Me.LabelRollerTR.Text = "Roller  Aux Red "
        '
        'LabelRollerT
        '
        Me.LabelRollerT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRollerT.Location = New System.Drawing.Point(8, 118)
        Me.LabelRollerT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelRollerT.Name = "LabelRollerT"
        Me.LabelRollerT.Size = New System.Drawing.Size(171, 23)
        Me.LabelRollerT.TabIndex = 2
        Me.LabelRollerT.Text = "Roller Aux (T)"
        '
        'LabelRollerWR
        '
        Me.LabelRollerWR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRollerWR.Location = New System.Drawing.Point(8, 62)
        Me.LabelRollerWR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelRollerWR.Name = "LabelRollerWR"
        Me.LabelRollerWR.Size = New System.Drawing.Size(183, 23)
        Me.LabelRollerWR.TabIndex = 1
        Me.LabelRollerWR.Text = "Roller Boom Red (WR)"
        '
        'LabelRollerW
        '
        Me.LabelRollerW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRollerW.Location = New System.Drawing.Point(8, 32)
        Me.LabelRollerW.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelRollerW.Name = "LabelRollerW"
        Me.LabelRollerW.Size = New System.Drawing.Size(152, 23)
        Me.LabelRollerW.TabIndex = 0
        Me.LabelRollerW.Text = "Roller Boom "
        '
        'TabPageAlarms
        '
        Me.TabPageAlarms.Controls.Add(Me.TextBoxAlarmCode)
        Me.TabPageAlarms.Controls.Add(Me.LabelAlarmCode)
        Me.TabPageAlarms.Controls.Add(Me.ListBoxAlarm)
        Me.TabPageAlarms.Controls.Add(Me.LabelAlarmList)
        Me.TabPageAlarms.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAlarms.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageAlarms.Name = "TabPageAlarms"
        Me.TabPageAlarms.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageAlarms.Size = New System.Drawing.Size(1051, 716)
        Me.TabPageAlarms.TabIndex = 5
        Me.TabPageAlarms.Text = "Alarms"
        Me.TabPageAlarms.UseVisualStyleBackColor = True
        '
        'TextBoxAlarmCode
        '
        Me.TextBoxAlarmCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAlarmCode.Location = New System.Drawing.Point(240, 27)
        Me.TextBoxAlarmCode.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxAlarmCode.Name = "TextBoxAlarmCode"
        Me.TextBoxAlarmCode.ReadOnly = True
        Me.TextBoxAlarmCode.Size = New System.Drawing.Size(107, 30)
        Me.TextBoxAlarmCode.TabIndex = 14
        Me.TextBoxAlarmCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelAlarmCode
        '
        Me.LabelAlarmCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlarmCode.Location = New System.Drawing.Point(45, 28)
        Me.LabelAlarmCode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAlarmCode.Name = "LabelAlarmCode"
        Me.LabelAlarmCode.Size = New System.Drawing.Size(187, 23)
        Me.LabelAlarmCode.TabIndex = 13
        Me.LabelAlarmCode.Text = "CAN Alarm Code:"
        Me.LabelAlarmCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListBoxAlarm
        '
        Me.ListBoxAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxAlarm.FormattingEnabled = True
        Me.ListBoxAlarm.ItemHeight = 25
        Me.ListBoxAlarm.Location = New System.Drawing.Point(51, 123)
        Me.ListBoxAlarm.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBoxAlarm.Name = "ListBoxAlarm"
        Me.ListBoxAlarm.Size = New System.Drawing.Size(296, 354)
        Me.ListBoxAlarm.TabIndex = 12
        '
        'LabelAlarmList
        '
        Me.LabelAlarmList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlarmList.Location = New System.Drawing.Point(45, 86)
        Me.LabelAlarmList.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAlarmList.Name = "LabelAlarmList"
        Me.LabelAlarmList.Size = New System.Drawing.Size(187, 23)
        Me.LabelAlarmList.TabIndex = 11
        Me.LabelAlarmList.Text = "Alarm List"
        Me.LabelAlarmList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReadWriteThread
        '
        Me.ReadWriteThread.WorkerReportsProgress = True
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Enabled = True
        Me.TimerUpdate.Interval = 200
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 774)
        Me.Controls.Add(Me.TabControlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Renvilio"
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageMain.ResumeLayout(False)
        Me.TabPageMain.PerformLayout()
        Me.GroupBoxDeadMan.ResumeLayout(False)
        Me.GroupBoxEngine.ResumeLayout(False)
        Me.GroupBoxHydraulic.ResumeLayout(False)
        Me.GroupBoxJoystick.ResumeLayout(False)
        Me.TabPageSettings_J.ResumeLayout(False)
        Me.TabPageSettings_J.PerformLayout()
        Me.GroupBoxSetJoystickFNR.ResumeLayout(False)
        Me.GroupBoxSetJoystickFNR.PerformLayout()
        Me.GroupBoxSetJoystickT.ResumeLayout(False)
        Me.GroupBoxSetJoystickT.PerformLayout()
        Me.GroupBoxSetJoystickW.ResumeLayout(False)
        Me.GroupBoxSetJoystickW.PerformLayout()
        CType(Me.PictureBoxJoystick, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSettings_C.ResumeLayout(False)
        Me.TabPageSettings_C.PerformLayout()
        Me.GroupBox2B.ResumeLayout(False)
        Me.GroupBox2B.PerformLayout()
        Me.GroupBox2A.ResumeLayout(False)
        Me.GroupBox2A.PerformLayout()
        Me.GroupBox1B.ResumeLayout(False)
        Me.GroupBox1B.PerformLayout()
        Me.GroupBox1A.ResumeLayout(False)
        Me.GroupBox1A.PerformLayout()
        CType(Me.PictureBoxCurrents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSettings.ResumeLayout(False)
        Me.TabPageSettings.PerformLayout()
        Me.TabPageValues.ResumeLayout(False)
        Me.TabPageValues.PerformLayout()
        Me.GroupBoxAccelerator.ResumeLayout(False)
        Me.GroupBoxAccelerator.PerformLayout()
        Me.GroupBoxIO.ResumeLayout(False)
        Me.GroupBoxIO.PerformLayout()
        Me.GroupBoxValves.ResumeLayout(False)
        Me.GroupBoxValves.PerformLayout()
        Me.GroupBoxJoystickVal.ResumeLayout(False)
        Me.GroupBoxJoystickVal.PerformLayout()
        Me.TabPageAlarms.ResumeLayout(False)
        Me.TabPageAlarms.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
