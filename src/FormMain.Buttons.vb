' Handles the main form's button, checkbox, combo and tab events, and copies control values into
' the shared settings record D_Cur unless TX_RX_Data_Phase equals TX_RX_SETTINGS. Each save writes
' D_Cur through Write_Data_File, then refreshes the matching profile list. Firmware upload takes
' two steps. Choosing a HEX file parses it with CaricaFileProg into buf_prog and enables the
' upload button only on success. The upload button then sets Init_USB_Data and sizes the progress
' bar from buf_prog. Disabled tabs open only after a password is entered in LoginForm.
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub CheckBoxFNR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxFNR.CheckedChanged
        ' While TX_RX_Data_Phase equals TX_RX_SETTINGS, checkbox changes are not stored in D_Cur;
        ' outside that phase each change is copied at once.
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.FNR = CheckBoxFNR.Checked
        End If
    End Sub

    Private Sub ButtonSaveJoystick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveJoystick.Click
        SaveFileDialog.InitialDirectory = Base_Dir
        SaveFileDialog.Title = "Save joystick settings to File"
        SaveFileDialog.Filter = "Joystick Settings File (*.joy)|*.joy"
        ' The current profile name is offered as the default file name, so saving without editing
        ' it overwrites that profile's file.
        SaveFileDialog.FileName = ComboBoxJoystick.Text

        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If SaveFileDialog.FileName <> "" Then
                ' The whole D_Cur record is written, not only the joystick fields. The list is
                ' then reloaded so the new file appears, and its text is set to the saved name.
                Write_Data_File(SaveFileDialog.FileName, D_Cur)
                Load_File_Joystick()
                ComboBoxJoystick.Text = Get_File_Name(SaveFileDialog.FileName)
            End If
        End If
    End Sub

    Private Sub ButtonSaveHydraulic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveHydraulic.Click
        SaveFileDialog.InitialDirectory = Base_Dir
        SaveFileDialog.Title = "Save hydraulic settings to File"
        SaveFileDialog.Filter = "Hydraulic Settings File (*.hyd)|*.hyd"
        SaveFileDialog.FileName = ComboBoxHydraulic.Text

        If SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If SaveFileDialog.FileName <> "" Then
                ' As with the joystick save, all of D_Cur goes to the file before the hydraulic
                ' list is reloaded and pointed at the new name.
                Write_Data_File(SaveFileDialog.FileName, D_Cur)
                Load_File_Hydraulic()
                ComboBoxHydraulic.Text = Get_File_Name(SaveFileDialog.FileName)
            End If
        End If
    End Sub

    Private Sub ButtonOpenDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenDirectory.Click
        ' Quotes around Base_Dir keep a path containing spaces as a single explorer argument.
        Process.Start("explorer.exe", """" & Base_Dir & """")
    End Sub

    Private Sub TabControlMain_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControlMain.Selecting
        Dim password As String

        ' Only a disabled tab triggers the login dialog; enabled tabs are selected without a
        ' prompt.
        If Not e.TabPage.Enabled Then
            Using Login As New LoginForm
                DialogResult = Login.ShowDialog
                If DialogResult = Windows.Forms.DialogResult.OK Then
                    password = Login.PasswordTextBox.Text
                    ' The operator password unlocks tab 0 and the service password unlocks tabs 1
                    ' to 3. Nothing here disables them again, so an unlocked tab stays open for
                    ' the life of the form.
                    If Trim(password) = "<OPERATOR_PASSWORD>" Then
                        TabControlMain.TabPages(0).Enabled = True
                    End If
                    If Trim(password) = "<SERVICE_PASSWORD>" Then
                        TabControlMain.TabPages(1).Enabled = True
                        TabControlMain.TabPages(2).Enabled = True
                        TabControlMain.TabPages(3).Enabled = True
                    End If
                End If
            End Using
        End If
        ' A cancelled login or a wrong password leaves the tab disabled, and this line then
        ' cancels the selection.
        e.Cancel = Not e.TabPage.Enabled
    End Sub

    ''' <summary>
    ''' Toggles test mode. Entering it resets Stato_Out to 0, shows the test checkboxes and turns
    ''' the button green. Leaving it hides them, unchecks them and turns the button gray.
    ''' </summary>
    Sub Check_Test_Mode()
        If Not Test_Mode Then
            Test_Mode = True
            Stato_Out = 0
            CheckBoxTest_1A.Visible = True
            CheckBoxTest_2A.Visible = True
            CheckBoxTest_1B.Visible = True
            CheckBoxTest_2B.Visible = True
            CheckBoxTest_Forward.Visible = True
            CheckBoxTest_Reverse.Visible = True
            CheckBoxTest_Stacco.Visible = True
            CheckBoxTest_Blocco.Visible = True
            CheckBoxTest_SDM.Visible = True
            CheckBoxTest_SVM.Visible = True
            CheckBoxTest_FaultLamp.Visible = True
            CheckBoxTest_RidPotenza.Visible = True
            ButtonTestMode.BackColor = Color.Green
        Else
            CheckBoxTest_1A.Visible = False
            CheckBoxTest_2A.Visible = False
            CheckBoxTest_1B.Visible = False
            CheckBoxTest_2B.Visible = False
            CheckBoxTest_Forward.Visible = False
            CheckBoxTest_Reverse.Visible = False
            CheckBoxTest_Stacco.Visible = False
            CheckBoxTest_Blocco.Visible = False
            CheckBoxTest_SDM.Visible = False
            CheckBoxTest_SVM.Visible = False
            CheckBoxTest_FaultLamp.Visible = False
            CheckBoxTest_RidPotenza.Visible = False
            ' Because entering test mode never touches Checked, clearing the boxes here means
            ' every test session starts with all boxes unchecked.
            CheckBoxTest_1A.Checked = False
            CheckBoxTest_2A.Checked = False
            CheckBoxTest_1B.Checked = False
            CheckBoxTest_2B.Checked = False
            CheckBoxTest_Forward.Checked = False
            CheckBoxTest_Reverse.Checked = False
            CheckBoxTest_Stacco.Checked = False
            CheckBoxTest_Blocco.Checked = False
            CheckBoxTest_SDM.Checked = False
            CheckBoxTest_SVM.Checked = False
            CheckBoxTest_FaultLamp.Checked = False
            CheckBoxTest_RidPotenza.Checked = False
            Test_Mode = False
            ButtonTestMode.BackColor = Color.Gray
        End If
    End Sub

    Private Sub ButtonTestMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTestMode.Click
        Check_Test_Mode()
    End Sub

    Private Sub ButtonFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFirmware.Click
        OpenFileDialog.Filter = "HEX files (*.HEX)|*.HEX"
        ' Clearing FileName first means a cancelled dialog leaves TextBoxFile empty instead of
        ' showing the previous path.
        OpenFileDialog.FileName = ""
        OpenFileDialog.ShowDialog()
        TextBoxFile.Text = OpenFileDialog.FileName
        If Dir(OpenFileDialog.FileName) <> "" Then
            ' Blocks are 512 bytes, and the text dump is always written beside the HEX file. A
            ' failed load, or a file with no data, leaves no whole image to upload.
            ButtonCaricaFirmware.Enabled = CaricaFileProg(OpenFileDialog.FileName, 512, True) And n_buf > 0
        End If
    End Sub

    Private Sub ButtonCaricaFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCaricaFirmware.Click
        Init_USB_Data = INIT_LOAD_FIRMWARE
        ProgressBarLoadFirmware.Value = 0
        ' Once a load has made at least one block, buf_prog holds exactly n_buf blocks, so the
        ' maximum is the number of blocks to send.
        ProgressBarLoadFirmware.Maximum = buf_prog.GetUpperBound(0) + 1
        ProgressBarLoadFirmware.Visible = True
        ' Disabling the tab control blocks input on every tab; this handler does not enable it
        ' again.
        TabControlMain.Enabled = False
    End Sub

    Private Sub ComboBoxDeadMan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDeadMan.SelectedIndexChanged
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            ' Index 0 stores EV_Boom as 0, and any later choice stores 100.
            If ComboBoxDeadMan.SelectedIndex > 0 Then
                D_Cur.EV_Boom = 100
            Else
                D_Cur.EV_Boom = 0
            End If
        End If
    End Sub

    Private Sub TabPageAlarms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPageAlarms.Click
    End Sub

    ''' <summary>
    ''' Copies all combo selections into D_Cur. Like the single-control handlers, it is skipped in
    ''' phase 5. A profile list with nothing chosen stores index 0, as the defaults do.
    ''' </summary>
    Private Sub AggiornaCombi()
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.n_joystick = Math.Max(ComboBoxJoystick.SelectedIndex, 0)
            D_Cur.n_joystick_nome = ComboBoxJoystick.Text
            Update_Joystick(D_Cur, True)
            ' Unlike the profile indexes, tipo_joystick and n_engine are not clamped, so -1 is
            ' stored when nothing is selected.
            D_Cur.tipo_joystick = ComboBoxJoystickTipo.SelectedIndex
            '---------------------------------------------------------------------------------
            If ComboBoxDeadMan.SelectedIndex > 0 Then
                D_Cur.EV_Boom = 100
            Else
                D_Cur.EV_Boom = 0
            End If
            D_Cur.n_hydraulic = Math.Max(ComboBoxHydraulic.SelectedIndex, 0)
            D_Cur.n_hydraulic_nome = ComboBoxHydraulic.Text
            Update_Hydraulic(D_Cur, True)
            D_Cur.n_engine = ComboBoxEngine.SelectedIndex
        End If
    End Sub

    Private Sub ButtonSaveFlashCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveFlashCustom.Click
        ' This handler only sets the request value and changes nothing else on the form.
        Init_USB_Data = WRITE_SETTINGS
    End Sub

End Class
