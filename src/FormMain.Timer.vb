' Polls the USB link once per timer tick and drives a small state machine that streams live
' readings from the board into the form, runs settings read and write sequences, and tracks
' firmware upload progress; the other handlers keep the shared settings record D_Cur in step with
' the form's controls and load or save it as a .dat file. Stato_USB gates the machine: the phase
' dispatch in TimerUpdate_Tick runs only while it is IDLE_NO_OPERATION, so a step that sets
' DATA_ON is followed by the next phase only on a tick that finds it idle again. Init_USB_Data,
' set by the flash buttons, picks what starts at IDLE_RX_DATA, and every finished or abandoned
' sequence puts it back to READ_DATA. The change handlers copy control values into D_Cur only
' outside the TX_RX_SETTINGS phase, so control updates made while settings are exchanged are not
' written back.
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick does at most one step: when attached and idle it handles the current
    ''' TX_RX_Data_Phase and names the next one, when DATA_ON it only tracks firmware progress, and
    ''' when detached it resets the machine. The live cycle runs IDLE_RX_DATA, TX_CORRENTE_USCITE,
    ''' TX_V_JOYSTICK or TX_PC_JOYSTICK, TX_IN_OUT, TX_TEST_MODE and back, repeating while
    ''' Init_USB_Data stays READ_DATA, so a flash button request is taken up only when the cycle
    ''' returns to IDLE_RX_DATA.
    ''' </summary>
    Private Sub TimerUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerUpdate.Tick
        '=====================================================================
        '=====================================================================

        Try
            '***************************************************************************************
            '*** Programmi linea USB disponibile
            '***************************************************************************************

            If USB.USB_cb.AttachedState = True Then
                '*** The state of the USB if been connected

                LabelConnected.BackColor = Color.Green

                '------------------------------------------------------------------------------
                '*** USB State Machine
                '------------------------------------------------------------------------------
                If Stato_USB = IDLE_NO_OPERATION Then
                    'nuova comunicazione da USB disponibile
                    Select Case TX_RX_Data_Phase
                        ' None of these blocks changes Init_USB_Data; a settings request stays set
                        ' until its completion path puts READ_DATA back.
                        Case IDLE_RX_DATA
                            '------------------------------------------------------------------------------
                            '*** Carica nuovamente i dati memorizzati nella scheda o...
                            If Init_USB_Data = READ_SETTINGS Then
                                ' Obj_To_RW is zeroed so the TX_RX_SETTINGS counter starts at the
                                ' first object, Flag_RW 0 selects the read completion path, and
                                ' the flash buttons stay disabled until that path re-enables them,
                                ' so no second request can be raised mid-sequence.
                                TX_RX_Data_Phase = TX_RX_SETTINGS
                                Obj_To_RW = 0 'Calibration and HydrauliC flow
                                Flag_RW = 0
                                Stato_USB = DATA_ON
                                ButtonLoadFlash.Enabled = False
                                ButtonSaveFlash.Enabled = False
                                ButtonSaveFlashCustom.Enabled = False
                            End If


                            '*** Carica nuovamente i dati memorizzati nella scheda o...
                            If Init_USB_Data = WRITE_SETTINGS Then
                                ' Same start as the read request, except Flag_RW 1 makes the
                                ' completion path save a .dat file instead of calling the Update_
                                ' routines.
                                TX_RX_Data_Phase = TX_RX_SETTINGS
                                Obj_To_RW = 0 'Calibration and HydrauliC flow
                                Flag_RW = 1
                                Stato_USB = DATA_ON
                                ButtonLoadFlash.Enabled = False
                                ButtonSaveFlash.Enabled = False
                                ButtonSaveFlashCustom.Enabled = False
                            End If


                            ' Starts the live cycle; file load and save are disabled while
                            ' connected, and in this handler they are re-enabled only in the
                            ' detached branch.
                            If Init_USB_Data = READ_DATA Then
                                TX_RX_Data_Phase = TX_CORRENTE_USCITE
                                Stato_USB = DATA_ON
                                ButtonLoadFlash.Enabled = True
                                ButtonSaveFlash.Enabled = True
                                ButtonSaveFlashCustom.Enabled = True
                                ButtonLoadFile.Enabled = False
                                ButtonSaveFile.Enabled = False
                            End If


                            '*** Carica nuovo firmware
                            If Init_USB_Data = INIT_LOAD_FIRMWARE Then
                                ' n_buf feeds the progress bar in the DATA_ON branch, so zeroing
                                ' it starts the bar of a fresh upload from zero.
                                n_buf = 0
                                p_buffer = 0
                                TX_RX_Data_Phase = TX_LOAD_FIRMWARE_BUFFER
                                Stato_USB = DATA_ON
                            End If
                        ' Currents come from Corrente_PWM with two decimals; indices 0 to 3 also
                        ' get the matching PC_PWM_Out value appended below with one decimal.
                        Case TX_CORRENTE_USCITE
                            '------------------------------------------------------------------------------
                            '*** Aggiorna i valori in tempo reale delle correnti 
                            '------------------------------------------------------------------------------
                            TextBox2A.Text = Format(Corrente_PWM(0), "0.00")
                            TextBox2B.Text = Format(Corrente_PWM(1), "0.00")
                            TextBox1A.Text = Format(Corrente_PWM(2), "0.00")
                            TextBox1B.Text = Format(Corrente_PWM(3), "0.00")
                            TextBoxAssVSDM.Text = Format(Corrente_PWM(4), "0.00")
                            TextBoxAssVSVM.Text = Format(Corrente_PWM(5), "0.00")
                            TextBoxVAssBat.Text = Format(Corrente_PWM(6), "0.00")

                            '*** Aggiorna i valori in tempo reale dei PWM con il carico
                            TextBox2A.Text &= " " & Format(PC_PWM_Out(0), "#0.0")
                            ' Example: Corrente_PWM(1) = 1.234 and PC_PWM_Out(1) = 45.67 give
                            ' "1.23 45.7" in TextBox2B; the decimal separator follows the current
                            ' culture.
                            TextBox2B.Text &= " " & Format(PC_PWM_Out(1), "#0.0")
                            TextBox1A.Text &= " " & Format(PC_PWM_Out(2), "#0.0")
                            TextBox1B.Text &= " " & Format(PC_PWM_Out(3), "#0.0")

                            ' If neither radio button is checked the phase stays
                            ' TX_CORRENTE_USCITE and this display step repeats on the next idle
                            ' tick; both next phases run the same case below.
                            If RadioButtonPc.Checked = True Then TX_RX_Data_Phase = TX_PC_JOYSTICK

                            If RadioButtonV.Checked = True Then TX_RX_Data_Phase = TX_V_JOYSTICK


                            Stato_USB = DATA_ON
                        ' The decimals shown depend on RadioButtonPc at display time, not on which
                        ' of the two phase values led here.
                        Case TX_V_JOYSTICK, TX_PC_JOYSTICK
                            '------------------------------------------------------------------------------
                            '*** Aggiorna i valori in tempo reale delle tensioni di ingresso
                            '------------------------------------------------------------------------------
                            If RadioButtonPc.Checked = True Then
                                ' PC mode shows one decimal and the other mode two; the eight
                                ' V_Joystick entries go to the same text boxes in index order in
                                ' both branches.
                                TextBoxRollerFNRW.Text = Format(V_Joystick(0), "0.0")
                                TextBoxRollerFNR.Text = Format(V_Joystick(1), "0.0")
                                TextBoxRollerWR.Text = Format(V_Joystick(2), "0.0")
                                TextBoxRollerW.Text = Format(V_Joystick(3), "0.0")
                                TextBoxRollerTR.Text = Format(V_Joystick(4), "0.0")
                                TextBoxRollerT.Text = Format(V_Joystick(5), "0.0")
                                TextBoxPedaleR.Text = Format(V_Joystick(6), "0.0")
                                TextBoxPedale.Text = Format(V_Joystick(7), "0.0")
                            Else
                                TextBoxRollerFNRW.Text = Format(V_Joystick(0), "0.00")
                                TextBoxRollerFNR.Text = Format(V_Joystick(1), "0.00")
                                TextBoxRollerWR.Text = Format(V_Joystick(2), "0.00")
                                TextBoxRollerW.Text = Format(V_Joystick(3), "0.00")
                                TextBoxRollerTR.Text = Format(V_Joystick(4), "0.00")
                                TextBoxRollerT.Text = Format(V_Joystick(5), "0.00")
                                TextBoxPedaleR.Text = Format(V_Joystick(6), "0.00")
                                TextBoxPedale.Text = Format(V_Joystick(7), "0.00")
                            End If

                            'Calcola il valore dei giri in equivalenti giri/minuto
                            Dim Tr_Giri As Double
                            ' Can_Engine_Param(3) is the low byte and (4) the high byte of a
                            ' 16-bit count scaled by 0.125; for example 64 and 31 give 64 + 31 *
                            ' 256 = 8000, and 8000 * 0.125 = 1000, shown as "1000" with no
                            ' decimals.
                            Tr_Giri = (Can_Engine_Param(3) + Can_Engine_Param(4) * 256) * 0.125
                            TextBoxNumeroGiri.Text = Format(Tr_Giri, "###0")


                            '*** Aggiorna i valori in tempo reale delle tensioni di uscita
                            TextBoxAssVBloccoAcc.Text = Format(Corrente_Uscite(0), "0.00")
                            TextBoxAssVFaultLamp.Text = Format(Corrente_Uscite(1), "0.00")
                            TextBoxAssVForward.Text = Format(Corrente_Uscite(2), "0.00")
                            ' Corrente_Uscite is not read in text box order: Reverse shows index
                            ' 5, StaccoTx index 4 and RidPotenza index 3, so keep each line paired
                            ' with its index when editing.
                            TextBoxAssVReverse.Text = Format(Corrente_Uscite(5), "0.00")
                            TextBoxAssVStaccoTx.Text = Format(Corrente_Uscite(4), "0.00")
                            TextBoxAssVRidPotenza.Text = Format(Corrente_Uscite(3), "0.00")

                            '*** Torna nella sezione di aggiornamento dei valori
                            TX_RX_Data_Phase = TX_IN_OUT
                            Stato_USB = DATA_ON

                        ' Each pair of lines tests one bit with complementary conditions, so every
                        ' label ends in exactly one color per pass. For inputs and outputs a set
                        ' bit shows black; for example Stato_In = 1536 has bits 9 and 10 set, so
                        ' LabelVCutOff2 and LabelVCutOff1 turn black and the other input labels
                        ' white.
                        Case TX_IN_OUT

                            '------------------------------------------------------------------------------
                            '*** Aggiorna i valori delle variabili delgi ingressi e delle uscite e di stato del sistema
                            '------------------------------------------------------------------------------
                            If (Stato_In And 512UL) > 0 Then LabelVCutOff2.BackColor = Color.Black
                            If (Stato_In And 512UL) = 0 Then LabelVCutOff2.BackColor = Color.White

                            If (Stato_In And 1024UL) > 0 Then LabelVCutOff1.BackColor = Color.Black
                            If (Stato_In And 1024UL) = 0 Then LabelVCutOff1.BackColor = Color.White

                            ' Bits 12, 14 and 16 of Stato_In are not tested, so they change no
                            ' label.
                            If (Stato_In And 2048UL) > 0 Then LabelVAbFNR.BackColor = Color.Black
                            If (Stato_In And 2048UL) = 0 Then LabelVAbFNR.BackColor = Color.White

                            If (Stato_In And 8192UL) > 0 Then LabelVMicroAsta.BackColor = Color.Black
                            If (Stato_In And 8192UL) = 0 Then LabelVMicroAsta.BackColor = Color.White

                            If (Stato_In And 32768UL) > 0 Then LabelVPTOPulsante.BackColor = Color.Black
                            If (Stato_In And 32768UL) = 0 Then LabelVPTOPulsante.BackColor = Color.White

                            If (Stato_In And 131072UL) > 0 Then LabelVNPulsante.BackColor = Color.Black
                            If (Stato_In And 131072UL) = 0 Then LabelVNPulsante.BackColor = Color.White

                            If (Stato_In And 524288UL) > 0 Then LabelVAccManualeR.BackColor = Color.Black
                            If (Stato_In And 524288UL) = 0 Then LabelVAccManualeR.BackColor = Color.White

                            If (Stato_In And 262144UL) > 0 Then LabelVAccManuale.BackColor = Color.Black
                            If (Stato_In And 262144UL) = 0 Then LabelVAccManuale.BackColor = Color.White

                            If (Stato_In And 1048576UL) > 0 Then LabelVDMCapacitivo.BackColor = Color.Black
                            If (Stato_In And 1048576UL) = 0 Then LabelVDMCapacitivo.BackColor = Color.White

                            If (Stato_In And 2097152UL) > 0 Then LabelVDMPulsante.BackColor = Color.Black
                            If (Stato_In And 2097152UL) = 0 Then LabelVDMPulsante.BackColor = Color.White


                            'Aggiorna le variabili di uscita
                            If D_Cur.tab_ver = 0 And D_Cur.tab_sub_ver = 1 Then
                                ' Output bit 0 drives LabelVEVBoom when tab_ver is 0 and
                                ' tab_sub_ver is 1, and LabelVFaultLamp otherwise; the label not
                                ' chosen keeps whatever color it last had.
                                If (Stato_Out And 1UL) > 0 Then LabelVEVBoom.BackColor = Color.Black
                                If (Stato_Out And 1UL) = 0 Then LabelVEVBoom.BackColor = Color.White
                            Else
                                If (Stato_Out And 1UL) > 0 Then LabelVFaultLamp.BackColor = Color.Black
                                If (Stato_Out And 1UL) = 0 Then LabelVFaultLamp.BackColor = Color.White
                            End If

                            If (Stato_Out And 2UL) > 0 Then LabelVForward.BackColor = Color.Black
                            If (Stato_Out And 2UL) = 0 Then LabelVForward.BackColor = Color.White

                            If (Stato_Out And 4UL) > 0 Then LabelVReverse.BackColor = Color.Black
                            If (Stato_Out And 4UL) = 0 Then LabelVReverse.BackColor = Color.White

                            If (Stato_Out And 8UL) > 0 Then LabelVSVM.BackColor = Color.Black
                            If (Stato_Out And 8UL) = 0 Then LabelVSVM.BackColor = Color.White

                            If (Stato_Out And 16UL) > 0 Then LabelVSDM.BackColor = Color.Black
                            If (Stato_Out And 16UL) = 0 Then LabelVSDM.BackColor = Color.White

                            If (Stato_Out And 32UL) > 0 Then LabelVStaccoTx.BackColor = Color.Black
                            If (Stato_Out And 32UL) = 0 Then LabelVStaccoTx.BackColor = Color.White

                            If (Stato_Out And 64UL) > 0 Then LabelVPTOLed.BackColor = Color.Black
                            If (Stato_Out And 64UL) = 0 Then LabelVPTOLed.BackColor = Color.White

                            If (Stato_Out And 128UL) > 0 Then LabelVLedN.BackColor = Color.Black
                            If (Stato_Out And 128UL) = 0 Then LabelVLedN.BackColor = Color.White

                            If (Stato_Out And 256UL) > 0 Then LabelVBloccoAcc.BackColor = Color.Black
                            If (Stato_Out And 256UL) = 0 Then LabelVBloccoAcc.BackColor = Color.White

                            ' Stato_Out bits 9 to 12 are not shown; after bit 8 the next one
                            ' tested is bit 13 (8192).
                            If (Stato_Out And 8192UL) > 0 Then LabelVRidPotenza.BackColor = Color.Black
                            If (Stato_Out And 8192UL) = 0 Then LabelVRidPotenza.BackColor = Color.White


                            'Aggiorna le variabili di stato
                            If (Flag And 32UL) = 0 Then LabelVDroop.BackColor = Color.Black
                            ' Flag bit 5 (32) picks which of LabelVDroop and LabelVIsochronous is
                            ' black, so exactly one of the two is black at a time: clear gives
                            ' Droop, set gives Isochronous.
                            If (Flag And 32UL) = 0 Then LabelVIsochronous.BackColor = Color.White
                            If (Flag And 32UL) > 0 Then LabelVDroop.BackColor = Color.White
                            If (Flag And 32UL) > 0 Then LabelVIsochronous.BackColor = Color.Black

                            ' Unlike the input and output labels, LabelVSlowMotion is black when
                            ' Flag bit 2 (4) is clear and white when it is set.
                            If (Flag And 4UL) = 0 Then LabelVSlowMotion.BackColor = Color.Black
                            If (Flag And 4UL) > 0 Then LabelVSlowMotion.BackColor = Color.White

                            'Aggiorna la tensione operativa della batteria
                            TextBoxVBat.Text = Format(Read_12_Out, "#0.00")

                            'Tensione di ingresso +5V
                            TextBoxVJoystick.Text = Format(Read_5_Out, "#0.00")

                            'Alarm list
                            TextBoxAlarmCode.Text = Al.AlarmCode

                            ' The list is rebuilt on every pass, so an entry disappears as soon as
                            ' its bit clears. Groups are added in the order Alarm_Flag,
                            ' Alarm_C_Over, Alarm_C_Under, Alarm_C_Max; for example Alarm_C_Over =
                            ' 2053 (bits 0, 2 and 11) adds Alarm_C_Over_bit0, Alarm_C_Over_bit2
                            ' and Alarm_C_Over_bit11.
                            ListBoxAlarm.Items.Clear()
                            ' Alarm_Flag shows only bits 0 to 3, 7 and 9; the C_Over, C_Under and
                            ' C_Max groups show bits 0 to 9 and 11, skipping bit 10.
                            If (Al.Alarm_Flag And 1UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_Flag_bit0)
                            If (Al.Alarm_Flag And 2UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_Flag_bit1)
                            If (Al.Alarm_Flag And 4UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_Flag_bit2)
                            If (Al.Alarm_Flag And 8UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_Flag_bit3)
                            If (Al.Alarm_Flag And 128UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_Flag_bit7)
                            If (Al.Alarm_Flag And 512UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_Flag_bit9)

                            If (Al.Alarm_C_Over And 1UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit0)
                            If (Al.Alarm_C_Over And 2UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit1)
                            If (Al.Alarm_C_Over And 4UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit2)
                            If (Al.Alarm_C_Over And 8UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit3)
                            If (Al.Alarm_C_Over And 16UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit4)
                            If (Al.Alarm_C_Over And 32UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit5)
                            If (Al.Alarm_C_Over And 64UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit6)
                            If (Al.Alarm_C_Over And 128UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit7)
                            If (Al.Alarm_C_Over And 256UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit8)
                            If (Al.Alarm_C_Over And 512UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit9)
                            If (Al.Alarm_C_Over And 2048UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Over_bit11)

                            If (Al.Alarm_C_Under And 1UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit0)
                            If (Al.Alarm_C_Under And 2UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit1)
                            If (Al.Alarm_C_Under And 4UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit2)
                            If (Al.Alarm_C_Under And 8UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit3)
                            If (Al.Alarm_C_Under And 16UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit4)
                            If (Al.Alarm_C_Under And 32UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit5)
                            If (Al.Alarm_C_Under And 64UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit6)
                            If (Al.Alarm_C_Under And 128UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit7)
                            If (Al.Alarm_C_Under And 256UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit8)
                            If (Al.Alarm_C_Under And 512UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit9)
                            If (Al.Alarm_C_Under And 2048UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Under_bit11)

                            If (Al.Alarm_C_Max And 1UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit0)
                            If (Al.Alarm_C_Max And 2UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit1)
                            If (Al.Alarm_C_Max And 4UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit2)
                            If (Al.Alarm_C_Max And 8UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit3)
                            If (Al.Alarm_C_Max And 16UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit4)
                            If (Al.Alarm_C_Max And 32UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit5)
                            If (Al.Alarm_C_Max And 64UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit6)
                            If (Al.Alarm_C_Max And 128UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit7)
                            If (Al.Alarm_C_Max And 256UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit8)
                            If (Al.Alarm_C_Max And 512UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit9)
                            If (Al.Alarm_C_Max And 2048UL) > 0 Then ListBoxAlarm.Items.Add(Alarm_C_Max_bit11)

                            'Aggiorna il numero della versione caricata sulla MC:
                            TextBoxVer.Text = Versione

                            'Esce dalla sequenza di aggiornamento
                            TX_RX_Data_Phase = TX_TEST_MODE
                            Stato_USB = DATA_ON

                        ' This step only returns the phase to IDLE_RX_DATA and leaves Stato_USB
                        ' idle, so the next tick goes straight to the IDLE_RX_DATA dispatch, where
                        ' a pending flash request is taken up or the live cycle restarts.
                        Case TX_TEST_MODE
                            '------------------------------------------------------------------------------
                            '*** verifica se ci sono comandi di reset di blocco macchina
                            '------------------------------------------------------------------------------

                            TX_RX_Data_Phase = IDLE_RX_DATA
                        ' Each idle tick advances Obj_To_RW by one and raises DATA_ON for it.
                        ' Counting from the 0 set in IDLE_RX_DATA, DATA_ON is raised with
                        ' Obj_To_RW at 0 to 9 when tab_ver and tab_sub_ver are both 0, or 0 to 11
                        ' for any other pair; when the count reaches 10 or 12 the DATA_ON just set
                        ' is replaced by IDLE_NO_OPERATION and the sequence ends.
                        Case TX_RX_SETTINGS
                            '------------------------------------------------------------------------------
                            '*** Carica nuovamente i dati memorizzati nella scheda
                            '*** N.B. Caricamento solo della sezione
                            '*** Calibration Data   (HV_0...HV_10)            primi 10
                            '*** Hydralic flow Data (L_MIN_0...L_MIN_10)                  Secondo gruppo  10
                            '*** Can Setup 
                            '*** Alarm Setup
                            '*** Valori di setup standard VBat=... JoyStick=... 
                            '***
                            '*** De default 1=Hydraulic flow
                            '*** 
                            '*** Obj_To_RW = Valore da leggere
                            '------------------------------------------------------------------------------

                            '*** Legge dalla scheda
                            Obj_To_RW += 1
                            Stato_USB = DATA_ON
                            If D_Cur.tab_sub_ver = 0 And D_Cur.tab_ver = 0 Then
                                If Flag_RW = 0 Then
                                    '*** Calibration and hydralic flow
                                    If (Obj_To_RW = 10) Then
                                        '--------------------------------------------------------------
                                        '*** Aggiorna i valori una sola volta a comunicazione terminata
                                        '--------------------------------------------------------------
                                        Update_Hydraulic(D_Cur, False) '*** Aggiorna i dati Hydraulic in per la scelta della porta
                                        Update_Joystick(D_Cur, False) '*** Aggiorna la sequenza per la scelta della porta
                                        Update_Opzioni(False) '*** Aggiorna le opzioni

                                        ' The phase is left at TX_RX_SETTINGS until the Update_
                                        ' calls above have run, so change events they raise on the
                                        ' guarded controls are skipped and do not copy control
                                        ' values back into D_Cur. Returning to IDLE_RX_DATA with
                                        ' READ_DATA restarts the live cycle on the next tick.
                                        TX_RX_Data_Phase = IDLE_RX_DATA
                                        Init_USB_Data = READ_DATA
                                        ButtonLoadFlash.Enabled = True
                                        ButtonSaveFlash.Enabled = True
                                        ButtonSaveFlashCustom.Enabled = True
                                        Stato_USB = IDLE_NO_OPERATION
                                    End If
                                ElseIf Flag_RW = 1 Then
                                    If (Obj_To_RW = 10) Then
                                        ' The state is restored before Save_Data_File opens its
                                        ' modal dialog, so the machine is already back in the live
                                        ' cycle while the dialog is open; a cancelled dialog
                                        ' writes nothing.
                                        TX_RX_Data_Phase = IDLE_RX_DATA
                                        Init_USB_Data = READ_DATA
                                        ButtonLoadFlash.Enabled = True
                                        ButtonSaveFlash.Enabled = True
                                        ButtonSaveFlashCustom.Enabled = True
                                        Stato_USB = IDLE_NO_OPERATION

                                        '*** Salva anche il file Data.dat
                                        Save_Data_File(Trim(Me.TextBoxModel.Text) & "_" & Trim(Me.TextBoxSerial.Text))
                                    End If
                                End If

                            Else
                                ' Same completion rules as the branch above, with 12 objects
                                ' instead of 10.
                                If Flag_RW = 0 Then
                                    If (Obj_To_RW = 12) Then
                                        '--------------------------------------------------------------
                                        '*** Aggiorna i valori una sola volta a comunicazione terminata
                                        '--------------------------------------------------------------
                                        Update_Hydraulic(D_Cur, False) '*** Aggiorna i dati Hydraulic in per la scelta della porta
                                        Update_Joystick(D_Cur, False) '*** Aggiorna la sequenza per la scelta della porta
                                        Update_Opzioni(False) '*** Aggiorna le opzioni

                                        TX_RX_Data_Phase = IDLE_RX_DATA
                                        Init_USB_Data = READ_DATA
                                        ButtonLoadFlash.Enabled = True
                                        ButtonSaveFlash.Enabled = True
                                        ButtonSaveFlashCustom.Enabled = True
                                        Stato_USB = IDLE_NO_OPERATION

                                    End If
                                ElseIf Flag_RW = 1 Then
                                    If (Obj_To_RW = 12) Then
                                        TX_RX_Data_Phase = IDLE_RX_DATA
                                        Init_USB_Data = READ_DATA
                                        ButtonLoadFlash.Enabled = True
                                        ButtonSaveFlash.Enabled = True
                                        ButtonSaveFlashCustom.Enabled = True
                                        Stato_USB = IDLE_NO_OPERATION

                                        '*** Salva anche il file Data.dat
                                        Save_Data_File(Trim(Me.TextBoxModel.Text) & "_" & Trim(Me.TextBoxSerial.Text))
                                    End If
                                End If


                            End If

                        ' While idle, the firmware phases and the values 9 and 10 do nothing;
                        ' firmware progress and completion are handled only in the DATA_ON branch
                        ' below.
                        Case TX_LOAD_FIRMWARE_BUFFER
                        Case TX_WRITE_FIRMWARE_BUFFER
                        Case TX_END_LOAD_FIRMWARE
                        Case 9
                        Case 10

                    End Select
                    '------------------------------------------------------------------------------
                ElseIf Stato_USB = DATA_ON Then
                    '------------------------------------------------------------------------------
                    Select Case TX_RX_Data_Phase
                        ' Only firmware phases are handled while DATA_ON; for any other phase the
                        ' tick does nothing. Setting ProgressBarLoadFirmware.Value to an n_buf
                        ' outside the bar's Minimum to Maximum range throws, which lands in the
                        ' Catch below.
                        Case TX_LOAD_FIRMWARE_BUFFER, TX_WRITE_FIRMWARE_BUFFER 'Inizia / parte il caricamento firmware
                            'aggiorna la progress bar di invio dati
                            ProgressBarLoadFirmware.Value = n_buf

                        ' Init_USB_Data goes back to READ_DATA so the next idle tick starts the
                        ' live cycle rather than a second upload; the progress bar is hidden and
                        ' TabControlMain re-enabled.
                        Case TX_END_LOAD_FIRMWARE 'termina caricamento firmware
                            Stato_USB = IDLE_NO_OPERATION
                            TX_RX_Data_Phase = IDLE_RX_DATA
                            Init_USB_Data = READ_DATA
                            ProgressBarLoadFirmware.Visible = False
                            TabControlMain.Enabled = True
                        Case 9
                        Case 10
                    End Select


                End If
            Else
                '*** Stato della USB quando la comunicazione è terminata
                LabelConnected.BackColor = Color.Red

                'verifica se bisogna disattivare la modalità test mode
                ButtonLoadFlash.Enabled = False
                ' With no device the flash buttons are disabled and the file buttons enabled, the
                ' reverse of the READ_DATA start.
                ButtonSaveFlash.Enabled = False
                ButtonSaveFlashCustom.Enabled = False

                '*** Attiva i bottoni che permettono di leggere / scrivere da File
                ButtonLoadFile.Enabled = True
                ButtonSaveFile.Enabled = True

                ' Check_Test_Mode runs on every detached tick while Test_Mode is True.
                If Test_Mode = True Then
                    '*** Verifica se la test mode è attiva 
                    Check_Test_Mode()

                End If


                ' Resetting all three state values on every detached tick abandons any settings
                ' exchange or firmware upload in progress, and on reattach the first idle tick
                ' starts the live cycle from IDLE_RX_DATA.
                TX_RX_Data_Phase = IDLE_RX_DATA
                Stato_USB = IDLE_NO_OPERATION
                Init_USB_Data = READ_DATA
            End If

        Catch ex As Exception
            ' The timer is held while the message is shown, so that an error met on every tick
            ' shows one message at a time.
            TimerUpdate.Stop()
            MsgBox(ex.Message)
            TimerUpdate.Start()
        End Try


    End Sub

    ''' <summary>
    ''' Copies the four combo box texts into D_Cur's name fields, then offers nome_file as the
    ''' default name in Base_Dir and writes D_Cur with Write_Data_File only when the dialog returns
    ''' OK with a non-empty name. Callers pass model and serial trimmed and joined by an underscore,
    ''' so "AB12 " and " 0457" give "AB12_0457", and two empty boxes give "_".
    ''' </summary>
    Sub Save_Data_File(ByRef nome_file As String)
        '*** Aggiorna il nome della templa joystick
        D_Cur.n_engine_nome = ComboBoxEngine.Text
        D_Cur.n_hydraulic_nome = ComboBoxHydraulic.Text
        D_Cur.n_joystick_nome = ComboBoxJoystick.Text
        D_Cur.tipo_joystick_nome = ComboBoxJoystickTipo.Text


        SaveFileDialog.InitialDirectory = Base_Dir
        SaveFileDialog.Title = "Save settings to File"
        SaveFileDialog.Filter = "Settings File (*.dat)|*.dat"
        SaveFileDialog.FileName = nome_file
        If SaveFileDialog.ShowDialog = DialogResult.OK Then
            If SaveFileDialog.FileName <> "" Then
                Write_Data_File(SaveFileDialog.FileName, D_Cur)
            End If
        End If
    End Sub

    Private Sub ButtonSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveFile.Click
        ' Builds the same default file name as the write-settings completion path.
        Save_Data_File(Trim(Me.TextBoxModel.Text) & "_" & Trim(Me.TextBoxSerial.Text))

    End Sub

    Private Sub ComboBoxJoystick_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxJoystick.SelectedIndexChanged
        ' Outside the settings exchange the index and text are stored and Update_Joystick runs
        ' with True. SelectedIndex is -1 when nothing is selected and is stored as is.
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.n_joystick = ComboBoxJoystick.SelectedIndex
            D_Cur.n_joystick_nome = ComboBoxJoystick.Text
            Update_Joystick(D_Cur, True)

        End If

    End Sub

    Private Sub ComboBoxJoystickTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxJoystickTipo.SelectedIndexChanged
        ' Only the index is kept here; tipo_joystick_nome is filled from the combo text when
        ' Save_Data_File runs.
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.tipo_joystick = ComboBoxJoystickTipo.SelectedIndex
        End If

    End Sub

    Private Sub ComboBoxHydraulic_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxHydraulic.SelectedIndexChanged
        ' Stores index and name, then calls Update_Hydraulic with True, under the same guard as
        ' the joystick combo.
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.n_hydraulic = ComboBoxHydraulic.SelectedIndex
            D_Cur.n_hydraulic_nome = ComboBoxHydraulic.Text
            Update_Hydraulic(D_Cur, True)
        End If

    End Sub

    Private Sub ComboBoxEngine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxEngine.SelectedIndexChanged
        ' Only n_engine is set here; n_engine_nome is taken from the combo text when
        ' Save_Data_File runs.
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.n_engine = ComboBoxEngine.SelectedIndex
        End If

    End Sub

    Private Sub TextBoxModel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxModel.TextChanged
        ' Text over 20 characters is cut to its first 20 with Mid; setting Text raises TextChanged
        ' again, and that nested call finds 20 characters, skips the cut and stores the shortened
        ' text, so D_Cur.model gets at most 20 characters from here. A 25-character paste keeps
        ' characters 1 to 20.
        If Len(TextBoxModel.Text) > 20 Then TextBoxModel.Text = Mid(TextBoxModel.Text, 1, 20)
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.model = TextBoxModel.Text
        End If
    End Sub

    Private Sub TextBoxSerial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSerial.TextChanged
        ' Same 20-character limit and guard as TextBoxModel, applied to D_Cur.serial_number.
        If Len(TextBoxSerial.Text) > 20 Then TextBoxSerial.Text = Mid(TextBoxSerial.Text, 1, 20)
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.serial_number = TextBoxSerial.Text
        End If
    End Sub

    ''' <summary>
    ''' Replaces D_Cur as a whole with the record read from the chosen file, then refreshes the form
    ''' through Update_Opzioni, Update_Joystick and Update_Hydraulic. While detached the phase is
    ''' IDLE_RX_DATA, so change events these updates raise pass the guarded handlers and may write
    ''' control values back into D_Cur.
    ''' </summary>
    Private Sub ButtonLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadFile.Click
        '*****************************************************************
        '*** Impostazione Opzioni per la gestione della scheda
        '*****************************************************************

        OpenFileDialog.InitialDirectory = Base_Dir
        OpenFileDialog.Title = "Save settings to File"
        OpenFileDialog.Filter = "Settings File (*.dat)|*.dat"
        OpenFileDialog.FileName = ""
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If OpenFileDialog.FileName <> "" Then
                D_Cur = Read_Data_File(OpenFileDialog.FileName)
                Update_Opzioni(False)
                Update_Joystick(D_Cur, True)
                Update_Hydraulic(D_Cur, True)
            End If
        End If

    End Sub

    Private Sub ButtonLoadFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadFlash.Click
        ' Only raises the request; TimerUpdate_Tick takes it up the next time the live cycle
        ' reaches IDLE_RX_DATA with Stato_USB idle, so the read may start some ticks later.
        Init_USB_Data = READ_SETTINGS

    End Sub

    Private Sub ButtonSaveFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveFlash.Click
        ' AggiornaCombi runs before the request is raised, so whatever it changes is in place
        ' before the timer can start the write sequence on a later tick.
        AggiornaCombi()
        Init_USB_Data = WRITE_SETTINGS
    End Sub

    Private Sub CheckBoxPTO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPTO.CheckedChanged
        ' Outside the settings exchange the check state goes straight into D_Cur.PTO.
        If TX_RX_Data_Phase <> TX_RX_SETTINGS Then
            D_Cur.PTO = CheckBoxPTO.Checked
        End If

    End Sub


End Class
