' Sets up the settings form at startup and fills its controls from the shared D_Cur record and the
' files in Base_Dir. When both model lists exist, the load sizes D_Cur's arrays, lists the .joy
' and .hyd profiles, and then either reads def_data.dat or fills defaults and writes that file.
' Update_Hydraulic, Update_Joystick and Update_Opzioni then copy the values into the text boxes,
' check boxes and combo selections. Update_Opzioni runs last, so its values win where it sets the
' same boxes. The load ends by starting the data handler and the USB link.
Imports System.IO
Imports Gestione_scheda_Renvilio.Dati

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Globals"


#End Region

#Region "Main Routine - Screen & Control Events"


    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'device activation
        Me.TabControlMain.TabPages(0).Enabled = False
        ' The first four tabs stay disabled, and tab index 4, the fifth page, is shown first.
        Me.TabControlMain.TabPages(1).Enabled = False
        Me.TabControlMain.TabPages(2).Enabled = False
        Me.TabControlMain.TabPages(3).Enabled = False

        ' Every file path in this form is built on Base_Dir, the Default folder under the startup
        ' path.
        Base_Dir = Application.StartupPath + "\Default"

        TabControlMain.SelectedIndex = 4
        Me.Text = "Renvilio - rev." & _
                String.Format(" {0}.{1}", _
                My.Application.Info.Version.Major, My.Application.Info.Version.Minor) & _
                " - " & Base_Dir

        ' If either model list is missing, the whole block is skipped: no profiles are listed, no
        ' defaults are shown and def_data.dat is not created.
        If (File.Exists(Base_Dir + "\JoystickT_Model.txt") And _
            File.Exists(Base_Dir + "\Engine_Model.txt")) Then
            Load_Combo_Box(Me.ComboBoxJoystickTipo, Base_Dir + "\JoystickT_Model.txt")
            Load_Combo_Box(Me.ComboBoxEngine, Base_Dir + "\Engine_Model.txt")

            Load_File_Joystick()
            Load_File_Hydraulic()

            ' Each array gets N+1 elements, because a VB bound is the upper index. They must exist
            ' before Init_Default_Values writes into them. When def_data.dat is read, D_Cur is
            ' reassigned, so its arrays come from the file.
            D_Cur.J_FNR = New Single(N_VAL_JOYSTICKS) {}
            D_Cur.J_W = New Single(N_VAL_JOYSTICKS) {}
            D_Cur.J_T = New Single(N_VAL_JOYSTICKS) {}
            D_Cur.V_1A = New Single(N_VAL_CURRENTS) {}
            D_Cur.V_1B = New Single(N_VAL_CURRENTS) {}
            D_Cur.V_2A = New Single(N_VAL_CURRENTS) {}
            D_Cur.V_2B = New Single(N_VAL_CURRENTS) {}

            If (File.Exists(Base_Dir + "\def_data.dat")) Then

                D_Cur = Read_Data_File(Base_Dir + "\def_data.dat")

                ' With True, each update shows the profile named in D_Cur, not D_Cur's own curve
                ' values.
                Update_Hydraulic(D_Cur, True)
                Update_Joystick(D_Cur, True)
                Update_Opzioni(False)

            Else
                ' The defaults write indices 0 to 5 of the joystick arrays and 0 to 2 of the valve
                ' arrays. N_VAL_JOYSTICKS must therefore be at least 5 and N_VAL_CURRENTS at least
                ' 2.
                Init_Default_Values()
                Update_Hydraulic(D_Cur, False)
                Update_Joystick(D_Cur, False)
                Update_Opzioni(False)

                Write_Data_File(Base_Dir + "\def_data.dat", D_Cur)

            End If
        End If

        ' Starts the dead-man list on item 0 only where Update_Opzioni has not chosen from EV_Boom.
        If Me.ComboBoxDeadMan.SelectedIndex < 0 Then Me.ComboBoxDeadMan.SelectedIndex = 0

        ' If the model block was skipped, these tests read whatever D_Cur already held. Versions
        ' other than 0.0 and 0.1 leave the combo's Enabled state unchanged here.
        If D_Cur.tab_ver = 0 And D_Cur.tab_sub_ver = 0 Then
            ComboBoxDeadMan.Enabled = False
        End If
        If D_Cur.tab_ver = 0 And D_Cur.tab_sub_ver = 1 Then
            ComboBoxDeadMan.Enabled = True
        End If

        Init_Data_Handler()

        ' Init_USB_Data and the interface GUID are set before Init_USB is called.
        Init_USB_Data = READ_DATA
        ' Windows uses this interface class GUID to find the device to open.
        USB.InterfaceClassGuid = New Guid("4D1E55B2-F16F-11CF-88CB-001111000030")
        USB.Init_USB(Me, ReadWriteThread)
        Stato_USB = IDLE_NO_OPERATION

        Me.ButtonTestMode.BackColor = System.Drawing.Color.Gray

    End Sub



#End Region

#Region "Data Acquisition - Loading data into device"


    Private Sub Load_File_Joystick()

        ComboBoxJoystick.Items.Clear()
        ' Only the top folder is searched, and names are listed without their extension.
        ' D_Cur.n_joystick is later used as an index into this list, so it depends on the order in
        ' which files are enumerated.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(Base_Dir, FileIO.SearchOption.SearchTopLevelOnly, "*.joy")
            ComboBoxJoystick.Items.Add(Trim(Get_File_Name(foundFile)))
        Next

    End Sub

    Private Sub Load_File_Hydraulic()

        Me.ComboBoxHydraulic.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(Base_Dir, FileIO.SearchOption.SearchTopLevelOnly, "*.hyd")
            Me.ComboBoxHydraulic.Items.Add(Trim(Get_File_Name(foundFile)))
        Next

    End Sub

    ''' <summary>
    ''' The argument is ByRef but is only read.
    ''' </summary>
    Private Function Get_File_Name(ByRef sfile As String) As String

        Dim f_name As String

        f_name = Path.GetFileName(sfile)
        ' Keeps the text before the last dot: "lift.v2.joy" gives "lift.v2". A name with no dot
        ' would make Mid fail on a length of -1, but the *.joy and *.hyd filters always give one.
        f_name = Mid(f_name, 1, InStrRev(f_name, ".") - 1)

        Get_File_Name = f_name

    End Function

    ''' <summary>
    ''' Each curve has six points that fall from index 0 to 5. The defaults also set table version
    ''' 0.0, which disables the dead-man combo.
    ''' </summary>
    Private Sub Init_Default_Joystick()
        D_Cur.J_W(0) = 85
        D_Cur.J_W(1) = 75
        D_Cur.J_W(2) = 55
        D_Cur.J_W(3) = 45
        D_Cur.J_W(4) = 15
        D_Cur.J_W(5) = 0
        D_Cur.J_T(0) = 85
        D_Cur.J_T(1) = 75
        D_Cur.J_T(2) = 55
        D_Cur.J_T(3) = 45
        D_Cur.J_T(4) = 15
        D_Cur.J_T(5) = 0
        D_Cur.J_FNR(0) = 80
        D_Cur.J_FNR(1) = 75
        D_Cur.J_FNR(2) = 55
        D_Cur.J_FNR(3) = 45
        D_Cur.J_FNR(4) = 25
        D_Cur.J_FNR(5) = 20

        D_Cur.PTO = False
        D_Cur.FNR = False
        D_Cur.tab_ver = 0
        D_Cur.tab_sub_ver = 0

    End Sub

    ''' <summary>
    ''' Each of the four valve channels gets three points: 60, 40 and 30.
    ''' </summary>
    Private Sub Init_Default_Hydraulic()
        D_Cur.V_1A(0) = 60
        D_Cur.V_1A(1) = 40
        D_Cur.V_1A(2) = 30
        D_Cur.V_2A(0) = 60
        D_Cur.V_2A(1) = 40
        D_Cur.V_2A(2) = 30
        D_Cur.V_1B(0) = 60
        D_Cur.V_1B(1) = 40
        D_Cur.V_1B(2) = 30
        D_Cur.V_2B(0) = 60
        D_Cur.V_2B(1) = 40
        D_Cur.V_2B(2) = 30

        D_Cur.dec_rampa_rapido = 5
        D_Cur.dec_rampa_lento = 2

    End Sub

    ''' <summary>
    ''' Restores every default, including the profile and model indices, which all return to 0.
    ''' </summary>
    Private Sub Init_Default_Values()

        Init_Default_Joystick()
        Init_Default_Hydraulic()
        D_Cur.pc_slow_motion = 30
        D_Cur.RPM_DisRidPotenza = 800
        D_Cur.RPM_AttRidPotenza = 2600
        D_Cur.pc_min_acc = 10
        D_Cur.pc_max_acc = 90
        D_Cur.inc_acc_RPM = 200
        D_Cur.dec_acc_RPM = 200
        D_Cur.n_joystick = 0
        D_Cur.tipo_joystick = 0
        D_Cur.n_hydraulic = 0
        D_Cur.n_engine = 0
        D_Cur.Delay_Dead_Man = 0
        D_Cur.Delta_err_Joystick = 0.8
        D_Cur.model = ""
        D_Cur.serial_number = ""

    End Sub

    ''' <summary>
    ''' d_base is never assigned, so showing a profile file does not change the record passed in. On
    ''' a missing file, the defaults go into D_Cur and the .hyd list is reloaded. The boxes are then
    ''' filled from D_tmp.
    ''' </summary>
    Private Sub Update_Hydraulic(ByRef d_base As Dati_salvati, ByVal from_file As Boolean)

        Dim D_tmp As Dati_salvati

        D_tmp = d_base

        If from_file = True Then

            If (File.Exists(Base_Dir + "\" + d_base.n_hydraulic_nome + ".hyd")) Then

                D_tmp = Read_Data_File(Base_Dir + "\" + d_base.n_hydraulic_nome + ".hyd")

            Else
                MsgBox("File .hyd not found - loading default values")
                Init_Default_Hydraulic()
                Load_File_Hydraulic()

            End If

        End If


        TextBox_1A_2.Text = D_tmp.V_1A(2)
        TextBox_1A_1.Text = D_tmp.V_1A(1)
        TextBox_1A_0.Text = D_tmp.V_1A(0)

        TextBox_2A_2.Text = D_tmp.V_2A(2)
        TextBox_2A_1.Text = D_tmp.V_2A(1)
        TextBox_2A_0.Text = D_tmp.V_2A(0)

        TextBox_1B_2.Text = D_tmp.V_1B(2)
        TextBox_1B_1.Text = D_tmp.V_1B(1)
        TextBox_1B_0.Text = D_tmp.V_1B(0)

        TextBox_2B_2.Text = D_tmp.V_2B(2)
        TextBox_2B_1.Text = D_tmp.V_2B(1)
        TextBox_2B_0.Text = D_tmp.V_2B(0)

        ' In FormMain_Load, Update_Opzioni runs after this and refills both ramp boxes from D_Cur.
        ' They end up showing D_Cur's values, not the profile's.
        TextBoxDecRampaRapido.Text = D_tmp.dec_rampa_rapido
        TextBoxDecRampaLento.Text = D_tmp.dec_rampa_lento

    End Sub


    Private Sub Update_Joystick(ByRef d_base As Dati_salvati, ByVal from_file As Boolean)

        Dim D_tmp As Dati_salvati

        D_tmp = d_base

        If from_file = True Then

            ' Same pattern as Update_Hydraulic: the .joy file only feeds the text boxes, and a
            ' missing file resets D_Cur's joystick defaults.
            If (File.Exists(Base_Dir + "\" + d_base.n_joystick_nome + ".joy")) Then
                D_tmp = Read_Data_File(Base_Dir + "\" + d_base.n_joystick_nome + ".joy")

            Else
                MsgBox("File .joy not found - loading default values")
                Init_Default_Joystick()
                Load_File_Joystick()

            End If

        End If

        TextBox_W_5.Text = D_tmp.J_W(5)
        TextBox_W_4.Text = D_tmp.J_W(4)
        TextBox_W_3.Text = D_tmp.J_W(3)
        TextBox_W_2.Text = D_tmp.J_W(2)
        TextBox_W_1.Text = D_tmp.J_W(1)
        TextBox_W_0.Text = D_tmp.J_W(0)

        TextBox_T_5.Text = D_tmp.J_T(5)
        TextBox_T_4.Text = D_tmp.J_T(4)
        TextBox_T_3.Text = D_tmp.J_T(3)
        TextBox_T_2.Text = D_tmp.J_T(2)
        TextBox_T_1.Text = D_tmp.J_T(1)
        TextBox_T_0.Text = D_tmp.J_T(0)

        TextBox_FNR_5.Text = D_tmp.J_FNR(5)
        TextBox_FNR_4.Text = D_tmp.J_FNR(4)
        TextBox_FNR_3.Text = D_tmp.J_FNR(3)
        TextBox_FNR_2.Text = D_tmp.J_FNR(2)
        TextBox_FNR_1.Text = D_tmp.J_FNR(1)
        TextBox_FNR_0.Text = D_tmp.J_FNR(0)

        CheckBoxPTO.Checked = D_tmp.PTO
        CheckBoxFNR.Checked = D_tmp.FNR

    End Sub

#End Region

#Region "Misc"


    ''' <summary>
    ''' A stored index is applied only when it is below the list's item count. For example, n_engine
    ''' = 3 with two engine models leaves the engine combo's selection as it was.
    ''' </summary>
    Private Sub Update_Opzioni(ByVal Zero_Combo As Boolean)

        TextBoxSlowMotion_S.Text = D_Cur.pc_slow_motion
        TextBoxPedaleAccMin.Text = D_Cur.pc_min_acc
        TextBoxPedaleAccMax.Text = D_Cur.pc_max_acc
        TextBoxIncRPM.Text = D_Cur.inc_acc_RPM
        TextBoxDecRPM.Text = D_Cur.dec_acc_RPM
        TextBoxDisRidPotenza.Text = D_Cur.RPM_DisRidPotenza
        TextBoxAttRidPotenza.Text = D_Cur.RPM_AttRidPotenza
        TextBoxDecRampaLento.Text = D_Cur.dec_rampa_lento
        TextBoxDecRampaRapido.Text = D_Cur.dec_rampa_rapido
        TextBoxTollJoysticks.Text = D_Cur.Delta_err_Joystick

        If (D_Cur.tipo_joystick < ComboBoxJoystickTipo.Items.Count) Then
            ComboBoxJoystickTipo.SelectedIndex = D_Cur.tipo_joystick
        End If

        If (D_Cur.n_engine < ComboBoxEngine.Items.Count) Then
            ComboBoxEngine.SelectedIndex = D_Cur.n_engine
        End If

        ' Only table version 0.1 offers the dead-man choice. There, any EV_Boom above 0 selects
        ' item 1 and zero or less selects item 0.
        If D_Cur.tab_sub_ver = 1 And D_Cur.tab_ver = 0 Then
            Me.ComboBoxDeadMan.Enabled = True

            If D_Cur.EV_Boom > 0 Then
                Me.ComboBoxDeadMan.SelectedIndex = 1
            Else
                Me.ComboBoxDeadMan.SelectedIndex = 0
            End If

        Else

            Me.ComboBoxDeadMan.Enabled = False
            Me.ComboBoxDeadMan.SelectedIndex = 0

        End If

        ' True clears the dead-man selection too, overriding the choice made just above.
        If Zero_Combo Then

            ComboBoxJoystick.SelectedIndex = -1
            ComboBoxHydraulic.SelectedIndex = -1
            ComboBoxDeadMan.SelectedIndex = -1

        Else

            If (D_Cur.n_joystick < ComboBoxJoystick.Items.Count) Then
                ComboBoxJoystick.SelectedIndex = D_Cur.n_joystick
            End If

            If (D_Cur.n_hydraulic < ComboBoxHydraulic.Items.Count) Then
                ComboBoxHydraulic.SelectedIndex = D_Cur.n_hydraulic
            End If

        End If


        ' Model, serial and dead-man delay are shown whatever Zero_Combo is.
        TextBoxModel.Text = D_Cur.model
        TextBoxSerial.Text = D_Cur.serial_number
        Me.TextBoxDelayDeadMan.Text = D_Cur.Delay_Dead_Man


    End Sub

#End Region

End Class
