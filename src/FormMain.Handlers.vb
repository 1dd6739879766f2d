' Wires the parameter text boxes and test check boxes of the main form to shared handlers, and
' passes background-worker and window-message events to the USB routines. Keys typed into a text
' box are filtered first. The text is then routed to a field of D_Cur, chosen by a prefix and an
' index read from the control's name. In test mode, each check box sets or clears one bit of
' Stato_Out. A small helper fills a combo box from a text file, one item per line.
Imports System.Threading
Imports System.IO
Imports System.IO.File
Imports System.Runtime.InteropServices
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Init Form Main"
    ''' <summary>
    ''' The handlers below only run once this has attached them. AddHandler adds a duplicate
    ''' subscription on each call, so calling it twice would make every event run its handler twice.
    ''' </summary>
    Private Sub Init_Data_Handler()
        AddHandler TextBox_1A_2.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_1A_1.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_1A_0.TextChanged, AddressOf TextBoxData_TextChanged

        AddHandler TextBox_1B_2.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_1B_1.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_1B_0.TextChanged, AddressOf TextBoxData_TextChanged

        AddHandler TextBox_2A_2.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_2A_1.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_2A_0.TextChanged, AddressOf TextBoxData_TextChanged

        AddHandler TextBox_2B_2.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_2B_1.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_2B_0.TextChanged, AddressOf TextBoxData_TextChanged

        ' The T, W and FNR groups have six boxes numbered 5 to 0, while the 1A to 2B groups have
        ' three numbered 2 to 0. TextBoxData_TextChanged uses the digit after the last underscore
        ' as the array index.
        AddHandler TextBox_T_5.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_T_4.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_T_3.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_T_2.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_T_1.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_T_0.TextChanged, AddressOf TextBoxData_TextChanged

        AddHandler TextBox_W_5.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_W_4.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_W_3.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_W_2.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_W_1.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_W_0.TextChanged, AddressOf TextBoxData_TextChanged

        AddHandler TextBox_FNR_5.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_FNR_4.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_FNR_3.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_FNR_2.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_FNR_1.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBox_FNR_0.TextChanged, AddressOf TextBoxData_TextChanged

        ' These names have fewer than two underscores, so TextBoxData_TextChanged uses the whole
        ' control name as its Select Case key. TextBoxSlowMotion_S, for example, has only one
        ' underscore.
        AddHandler TextBoxSlowMotion_S.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxPedaleAccMin.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxPedaleAccMax.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxIncRPM.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxDecRPM.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxDisRidPotenza.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxAttRidPotenza.TextChanged, AddressOf TextBoxData_TextChanged

        AddHandler TextBoxDelayDeadMan.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxTollJoysticks.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxDecRampaRapido.TextChanged, AddressOf TextBoxData_TextChanged
        AddHandler TextBoxDecRampaLento.TextChanged, AddressOf TextBoxData_TextChanged

        ' The same set of boxes gets the key filter, so only keys accepted by TextBoxData_KeyPress
        ' reach the text.
        AddHandler TextBox_1A_2.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_1A_1.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_1A_0.KeyPress, AddressOf TextBoxData_KeyPress

        AddHandler TextBox_1B_2.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_1B_1.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_1B_0.KeyPress, AddressOf TextBoxData_KeyPress

        AddHandler TextBox_2A_2.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_2A_1.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_2A_0.KeyPress, AddressOf TextBoxData_KeyPress

        AddHandler TextBox_2B_2.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_2B_1.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_2B_0.KeyPress, AddressOf TextBoxData_KeyPress

        AddHandler TextBox_T_5.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_T_4.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_T_3.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_T_2.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_T_1.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_T_0.KeyPress, AddressOf TextBoxData_KeyPress

        AddHandler TextBox_W_5.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_W_4.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_W_3.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_W_2.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_W_1.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_W_0.KeyPress, AddressOf TextBoxData_KeyPress

        AddHandler TextBox_FNR_5.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_FNR_4.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_FNR_3.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_FNR_2.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_FNR_1.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBox_FNR_0.KeyPress, AddressOf TextBoxData_KeyPress

        AddHandler TextBoxSlowMotion_S.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxPedaleAccMin.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxPedaleAccMax.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxIncRPM.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxDecRPM.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxDisRidPotenza.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxAttRidPotenza.KeyPress, AddressOf TextBoxData_KeyPress

        AddHandler TextBoxDelayDeadMan.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxTollJoysticks.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxDecRampaRapido.KeyPress, AddressOf TextBoxData_KeyPress
        AddHandler TextBoxDecRampaLento.KeyPress, AddressOf TextBoxData_KeyPress


        ' All twelve test boxes share one handler, which rebuilds every test bit from every box
        ' rather than only from the sender.
        AddHandler CheckBoxTest_1A.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_1B.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_2A.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_2B.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_Forward.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_Reverse.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_Stacco.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_Blocco.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_SDM.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_SVM.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_FaultLamp.CheckedChanged, AddressOf TestCheck_CheckedChanged
        AddHandler CheckBoxTest_RidPotenza.CheckedChanged, AddressOf TestCheck_CheckedChanged

    End Sub
#End Region

#Region "TestCheck"
    ''' <summary>
    ''' Outside test mode the boxes can change without touching Stato_Out. In test mode each bit is
    ''' set or cleared from its box's current state, and bits with no box here keep their value. For
    ''' example, with only Forward and 1A checked, bits &amp;H2 and &amp;H800 are set, the other ten
    ''' test bits are cleared, and unrelated bits are unchanged.
    ''' </summary>
    Private Sub TestCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Test_Mode = False) Then Exit Sub

        If (CheckBoxTest_FaultLamp.Checked = True) Then
            Stato_Out = Stato_Out Or &H1UL
        Else
            ' The UL suffix keeps the value a ULong, so Not gives a mask of all ones except this
            ' bit, and And clears only that bit.
            Stato_Out = Stato_Out And (Not &H1UL)
        End If

        If (CheckBoxTest_Forward.Checked = True) Then
            Stato_Out = Stato_Out Or &H2UL
        Else
            Stato_Out = Stato_Out And (Not &H2UL)
        End If

        If (CheckBoxTest_Reverse.Checked = True) Then
            Stato_Out = Stato_Out Or &H4UL
        Else
            Stato_Out = Stato_Out And (Not &H4UL)
        End If

        If (CheckBoxTest_SVM.Checked = True) Then
            Stato_Out = Stato_Out Or &H8UL
        Else
            Stato_Out = Stato_Out And (Not &H8UL)
        End If

        If (CheckBoxTest_SDM.Checked = True) Then
            Stato_Out = Stato_Out Or &H10UL
        Else
            Stato_Out = Stato_Out And (Not &H10UL)
        End If

        If (CheckBoxTest_Stacco.Checked = True) Then
            Stato_Out = Stato_Out Or &H20UL
        Else
            Stato_Out = Stato_Out And (Not &H20UL)
        End If

        If (CheckBoxTest_Blocco.Checked = True) Then
            Stato_Out = Stato_Out Or &H100UL
        Else
            Stato_Out = Stato_Out And (Not &H100UL)
        End If

        If (CheckBoxTest_RidPotenza.Checked = True) Then
            Stato_Out = Stato_Out Or &H2000UL
        Else
            Stato_Out = Stato_Out And (Not &H2000UL)
        End If

        ' The valve bits are not in box order: 2A is &H200, 2B is &H400, 1A is &H800 and 1B is
        ' &H1000.
        If (CheckBoxTest_1A.Checked = True) Then
            Stato_Out = Stato_Out Or &H800UL
        Else
            Stato_Out = Stato_Out And (Not &H800UL)
        End If
        If (CheckBoxTest_1B.Checked = True) Then
            Stato_Out = Stato_Out Or &H1000UL
        Else
            Stato_Out = Stato_Out And (Not &H1000UL)
        End If
        If (CheckBoxTest_2A.Checked = True) Then
            Stato_Out = Stato_Out Or &H200UL
        Else
            Stato_Out = Stato_Out And (Not &H200UL)
        End If
        If (CheckBoxTest_2B.Checked = True) Then
            Stato_Out = Stato_Out Or &H400UL
        Else
            Stato_Out = Stato_Out And (Not &H400UL)
        End If
    End Sub
#End Region

#Region "TextBoxData_TextChanged"
    ''' <summary>
    ''' The result comes through ByRef: text whose Val exceeds 100 is replaced with "0", so "150"
    ''' becomes "0" while "100" is kept. Val reads only the leading number and stops at a comma, so
    ''' "100,5" reads as 100 and passes. The Boolean result is ignored by every caller in this
    ''' handler.
    ''' </summary>
    Private Function Check_Max_100(ByRef T As String) As Boolean
        If Val(T) > 100 Then
            T = "0"
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Reads the sender's Name and Text through late binding on Object. The name "TextBox_T_3"
    ''' gives a = 8 and b = 10, so Prefisso is Mid(name, 9, 1) = "T" and Indice is Mid(name, 11, 1)
    ''' = 3. Only one digit is read as the index.
    ''' </summary>
    Private Sub TextBoxData_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' While TX_RX_Data_Phase equals TX_RX_SETTINGS, text changes leave D_Cur untouched.
        If TX_RX_Data_Phase = TX_RX_SETTINGS Then Exit Sub

        Dim a As Integer = InStr(sender.name, "_")
        Dim b As Integer = InStr(a + 1, sender.name, "_")
        Dim Indice As Integer
        Dim Prefisso As String

        If (a > 0) And (b > 0) Then
            Indice = Val(Mid(sender.name, b + 1, 1))
            Prefisso = Mid(sender.name, a + 1, b - a - 1)
        Else
            ' Indice stays 0 here, but none of the whole-name cases use it.
            Prefisso = sender.name
        End If

        Dim Valore As String = sender.text
        ' An emptied field is stored as 0, as Val reads it.
        If Valore = "" Then Valore = "0"


        ' Periods become commas before storing, so "12.5" is stored as "12,5". Val then stops at
        ' the comma, so the numeric cases below read "12,5" as 12.
        If InStr(Valore, ".") > 0 Then

            Valore = Valore.Replace(".", ",")

        End If
        Select Case Prefisso
            Case "W"
                ' Only the local Valore is reset by the 100 check; the text box still shows the
                ' value that was typed.
                Check_Max_100(Valore)
                D_Cur.J_W(Indice) = Valore
            Case "FNR"
                Check_Max_100(Valore)
                D_Cur.J_FNR(Indice) = Valore
            Case "T"
                Check_Max_100(Valore)
                D_Cur.J_T(Indice) = Valore
            Case "1A"
                Check_Max_100(Valore)
                D_Cur.V_1A(Indice) = Valore
            Case "1B"
                Check_Max_100(Valore)
                D_Cur.V_1B(Indice) = Valore
            Case "2A"
                Check_Max_100(Valore)
                D_Cur.V_2A(Indice) = Valore
            Case "2B"
                Check_Max_100(Valore)
                D_Cur.V_2B(Indice) = Valore
            Case "TextBoxSlowMotion_S"
                Check_Max_100(Valore)
                D_Cur.pc_slow_motion = Valore
            Case "TextBoxPedaleAccMin"
                Check_Max_100(Valore)
                D_Cur.pc_min_acc = Valore
            Case "TextBoxPedaleAccMax"
                Check_Max_100(Valore)
                D_Cur.pc_max_acc = Valore
            Case "TextBoxIncRPM"
                ' The RPM fields have no 100 cap and take Val of the text. Empty text gives 0.
                D_Cur.inc_acc_RPM = Val(Valore)
            Case "TextBoxDecRPM"
                D_Cur.dec_acc_RPM = Val(Valore)
            Case "TextBoxDisRidPotenza"
                D_Cur.RPM_DisRidPotenza = Val(Valore)
            Case "TextBoxAttRidPotenza"
                D_Cur.RPM_AttRidPotenza = Val(Valore)

            Case "TextBoxDecRampaRapido"
                ' Ramp values below 2 are raised to 2, so empty text (first turned into "0") or
                ' "1" stores 2.
                If Val(Valore) < 2 Then Valore = "2"
                D_Cur.dec_rampa_rapido = Val(Valore)
            Case "TextBoxDecRampaLento"
                If Val(Valore) < 2 Then Valore = "2"
                D_Cur.dec_rampa_lento = Val(Valore)

            Case "TextBoxDelayDeadMan"
                D_Cur.Delay_Dead_Man = Val(Valore)
            Case "TextBoxTollJoysticks"
                ' Stored as text with neither a range check nor a clamp.
                D_Cur.Delta_err_Joystick = Valore

        End Select

    End Sub

    ''' <summary>
    ''' Any key that ChkNumber, ChkBackSpace and ChkPunto2 all reject is turned into Chr(0) and
    ''' marked Handled, so the text box never receives it.
    ''' </summary>
    Private Sub TextBoxData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Not ((ChkNumber(Keyascii) Or ChkBackSpace(Keyascii) Or ChkPunto2(Keyascii))) Then
            Keyascii = 0
        End If
        e.KeyChar = Chr(Keyascii)
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Thread USB"
    ''' <summary>
    ''' DoWork runs on a background worker thread, not the UI thread, so Thread_USB runs off the
    ''' thread that owns the form's controls.
    ''' </summary>
    Private Sub ReadWriteThread_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ReadWriteThread.DoWork
        Thread_USB(sender, e)
    End Sub
#End Region

#Region "USB Receive"
    ''' <summary>
    ''' Every window message goes to WndProc_USB first. Because m is passed ByRef, the base handler
    ''' sees any change WndProc_USB makes to it.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        WndProc_USB(m)
        MyBase.WndProc(m)    'Call the original WndProc.
    End Sub
#End Region

#Region "Combo Box Scheda file list"
    ''' <summary>
    ''' Lines are appended to the items already in the combo box, one item per line of the file.
    ''' ReadAllLines reads the whole file before the loop, so a missing or unreadable file adds
    ''' nothing, and the error is swallowed without being reported.
    ''' </summary>
    Public Sub Load_Combo_Box(ByRef ComboObj As ComboBox, ByVal f_list As String)

        Try
            Dim fileList As String()
            fileList = IO.File.ReadAllLines(f_list)
            For Each strLine As String In fileList
                ComboObj.Items.Add(strLine)
            Next
        Catch
        End Try
    End Sub
#End Region

End Class
