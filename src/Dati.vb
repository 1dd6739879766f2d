Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary


''' <summary>
''' Shared module-level state for talking to the board over USB: state and selector codes, alarm
''' identifiers, the latest readings and outputs, and the current settings record D_Cur. Because
''' every field is module-level, all code in the program reads and writes the same single copy.
''' Settings are saved by serializing one Dati_salvati into memory and writing the bytes to a file.
''' Loading reverses this through a binder that admits only that structure, and returns D_Cur if
''' anything fails. Small key-check helpers test typed character codes for digits, backspace and
''' decimal separators.
''' </summary>
Module Dati

    Public Stato_USB As Integer
    Public TX_RX_Data_Phase As Integer

#Region "Costanti lista Allarmi"

    ''' <summary>
    ''' The trailing comments give each value in binary; for example, 110 = 64+32+8+4+2 = 1101110.
    ''' </summary>
    Public Const Alarm_Flag_bit0 As Integer = 110  '1101110
    Public Const Alarm_Flag_bit1 As Integer = 114  '1110010
    Public Const Alarm_Flag_bit2 As Integer = 118  '1110110
    Public Const Alarm_Flag_bit3 As Integer = 30  '0011110
    Public Const Alarm_Flag_bit7 As Integer = 101  '1100101
    Public Const Alarm_Flag_bit9 As Integer = 25  '0011001

    ''' <summary>
    ''' For the same bit, each Under value is its Over value plus one and each Max value is its Over
    ''' value plus two (bit0: 140, 141, 142; bit11: 240, 241, 242), so the three families never
    ''' collide.
    ''' </summary>
    Public Const Alarm_C_Over_bit0 As Integer = 140
    Public Const Alarm_C_Over_bit1 As Integer = 170
    Public Const Alarm_C_Over_bit2 As Integer = 180
    Public Const Alarm_C_Over_bit3 As Integer = 190
    Public Const Alarm_C_Over_bit4 As Integer = 200
    Public Const Alarm_C_Over_bit5 As Integer = 210
    Public Const Alarm_C_Over_bit6 As Integer = 220
    Public Const Alarm_C_Over_bit7 As Integer = 230
    Public Const Alarm_C_Over_bit8 As Integer = 150
    Public Const Alarm_C_Over_bit9 As Integer = 160
    Public Const Alarm_C_Over_bit11 As Integer = 240

    Public Const Alarm_C_Under_bit0 As Integer = 141
    Public Const Alarm_C_Under_bit1 As Integer = 171
    Public Const Alarm_C_Under_bit2 As Integer = 181
    Public Const Alarm_C_Under_bit3 As Integer = 191
    Public Const Alarm_C_Under_bit4 As Integer = 201
    Public Const Alarm_C_Under_bit5 As Integer = 211
    Public Const Alarm_C_Under_bit6 As Integer = 221
    Public Const Alarm_C_Under_bit7 As Integer = 231
    Public Const Alarm_C_Under_bit8 As Integer = 151
    Public Const Alarm_C_Under_bit9 As Integer = 161
    Public Const Alarm_C_Under_bit11 As Integer = 241

    Public Const Alarm_C_Max_bit0 As Integer = 142
    Public Const Alarm_C_Max_bit1 As Integer = 172
    Public Const Alarm_C_Max_bit2 As Integer = 182
    Public Const Alarm_C_Max_bit3 As Integer = 192
    Public Const Alarm_C_Max_bit4 As Integer = 202 '// errore 14 controcaricato  porta 2
    Public Const Alarm_C_Max_bit5 As Integer = 212   '// errore 15 NO14 Base 2 caricato 
    Public Const Alarm_C_Max_bit6 As Integer = 222   '// errore 16 sottocaricato  porta 2
    Public Const Alarm_C_Max_bit7 As Integer = 232     '// errore 17 NO16
    Public Const Alarm_C_Max_bit8 As Integer = 152   '// errore 6 Bobina aperta base 1
    Public Const Alarm_C_Max_bit9 As Integer = 162    '// errore 7 sottocaricato base 1
    Public Const Alarm_C_Max_bit11 As Integer = 242      'NO17
#End Region

#Region "Stati comunicazione con scheda"
    ''' <summary>
    ''' IDLE_NO_OPERATION and IDLE_RX_DATA are both 0, and DATA_ON and TX_CORRENTE_USCITE are both
    ''' 1, so a stored value alone cannot show which group it belongs to. The trailing hex comments
    ''' equal the decimal values, and 9 and 10 are not used in this list.
    ''' </summary>
    Public Const IDLE_NO_OPERATION As Integer = 0
    Public Const DATA_ON As Integer = 1
    Public Const IDLE_RX_DATA As Integer = 0
    Public Const TX_CORRENTE_USCITE As Integer = 1
    Public Const TX_V_JOYSTICK As Integer = 2
    Public Const TX_IN_OUT As Integer = 3
    Public Const TX_PC_JOYSTICK As Integer = 4
    Public Const TX_RX_SETTINGS As Integer = 5
    Public Const TX_LOAD_FIRMWARE_BUFFER As Integer = 6 '0x06,
    Public Const TX_WRITE_FIRMWARE_BUFFER As Integer = 7 '0x07,
    Public Const TX_END_LOAD_FIRMWARE As Integer = 8 '0x08,
    Public Const TX_TEST_MODE As Integer = 11 '0x0B

#End Region

#Region "Stati Tx Rx Settings"
    ''' <summary>
    ''' Selectors 0 to 12 run without gaps.
    ''' </summary>
    Public Const TX_RX_JOYSTICK_T As Integer = 0
    Public Const TX_RX_JOYSTICK_W As Integer = 1
    Public Const TX_RX_JOYSTICK_FNR As Integer = 2
    Public Const TX_RX_V_1A As Integer = 3
    Public Const TX_RX_V_1B As Integer = 4
    Public Const TX_RX_V_2A As Integer = 5
    Public Const TX_RX_V_2B As Integer = 6
    Public Const TX_RX_OPZIONI As Integer = 7 '0x07,
    Public Const TX_RX_MODEL As Integer = 8 ' 0x08,
    Public Const TX_RX_SERIAL_NUMBER As Integer = 9 ' 0x09,
    Public Const TX_RX_SPECIAL As Integer = 10 ' 0x0A
    Public Const TX_RX_OPZIONI_EXT As Integer = 11 ' 0x0B
    Public Const TX_RX_SPECIAL_2 As Integer = 12
#End Region
#Region "Variabili misurazione correnti e potenziali"
    Public Const N_VAL_CURRENTS As Integer = 2
    Public Const N_VAL_JOYSTICKS As Integer = 5
#End Region

#Region "Stato dei tre RW da/per le schede"


    Public Const READ_DATA As Integer = 0
    Public Const READ_SETTINGS As Integer = 1
    Public Const WRITE_SETTINGS As Integer = 2
    Public Const INIT_LOAD_FIRMWARE As Integer = 3

#End Region

    Public Versione As String
    ''' <summary>
    ''' Holds one 32-bit word for each of the flag, under, over and max alarm groups, matching the
    ''' constant families above by name, plus a single-byte code.
    ''' </summary>
    Public Structure Alarms
        Public Alarm_Flag As UInt32

        Public Alarm_C_Under As UInt32
        Public Alarm_C_Over As UInt32
        Public Alarm_C_Max As UInt32

        Public AlarmCode As Byte
    End Structure

    Public Al As Alarms

    Public Read_5_Out As Single    '// letture sule uscite
    Public Read_12_Out As Single

    Public Stato_In As UInt32       '// stato degli ingressi digitali dalle schede
    Public Stato_Out As UInt32      '//  stato uscite digitali da inviare alle schede
    ''' <summary>
    ''' A VB array declared with (n) has n+1 elements, indices 0 to n, so Corrente_PWM holds 7
    ''' values and V_PWM_Out holds 4.
    ''' </summary>
    Public Corrente_PWM(6) As Single '// valori in ampere dall'ADC
    Public V_PWM_Out(3) As Int16        '//      letture sulla scheda dal const float e dal pot utente per pwm
    Public Flag As UInt32          '// flag impostati dall'utente che possono essere azzerati dalla scheda in caso di allarmi
    Public PC_PWM_Out(3) As Single '// percentuale da utilizzare per il pwm
    Public V_Joystick(7) As Single '// valori letti dai potenziometri dei joystic
    Public Corrente_Uscite(5) As Single    '// valori in ampere dall'ADC estrapolati
    Public Can_Engine_Param(7) As Byte
    Public Obj_To_RW As Byte
    Public Flag_RW As Byte
    Public Init_USB_Data As Byte

    ''' <summary>
    ''' BinaryFormatter requires the Serializable attribute. The array fields are Nothing until they
    ''' are assigned, and renaming or retyping any field changes what a stored file must contain in
    ''' order to load.
    ''' </summary>
    <Serializable()>
    Public Structure Dati_salvati
        'Salviamo tutto all'interno
        Public n_joystick As Byte
        Public n_joystick_nome As String
        Public tipo_joystick As Byte
        Public tipo_joystick_nome As String
        Public n_hydraulic As Byte
        Public n_hydraulic_nome As String
        Public n_engine As Byte
        Public n_engine_nome As String

        ''      valori di funzionamento della scheda
        Public PTO As Boolean
        Public FNR As Boolean 'Forward neutral reverse

        Public model As String
        Public serial_number As String

        ' valori per i Joystick
        Public J_FNR() As Single
        Public J_W() As Single
        Public J_T() As Single

        ' valori per il PWM
        Public V_1A() As Single
        Public V_1B() As Single
        Public V_2A() As Single
        Public V_2B() As Single

        ' parametri aggiuntivi 
        Public pc_slow_motion As Single
        Public pc_min_acc As Single
        Public pc_max_acc As Single
        Public RPM_DisRidPotenza As UInt16
        Public RPM_AttRidPotenza As UInt16
        Public inc_acc_RPM As UInt16
        Public dec_acc_RPM As UInt16
        Public dec_rampa_rapido As UInt16
        Public dec_rampa_lento As UInt16
        Public Delay_Dead_Man As UInt16
        Public Delta_err_Joystick As Single
        Public tab_ver As Byte
        Public tab_sub_ver As Byte
        Public EV_Boom As UInt16
    End Structure

    Public D_Cur As Dati_salvati
    Public Test_Mode As Boolean

    ''' <summary>
    ''' A settings file holds one Dati_salvati: any other type that a file names is refused before
    ''' it is created.
    ''' </summary>
    Private Class Dati_salvati_Binder
        Inherits System.Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' Only the full type name is compared and assemblyName is ignored. Any other name throws a
        ''' SerializationException carrying that name, which the catch in Read_Data_File turns into
        ''' the error message.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(Dati_salvati).FullName Then Return GetType(Dati_salvati)
            Throw New System.Runtime.Serialization.SerializationException(typeName)
        End Function
    End Class

    ''' <summary>
    ''' Reads the whole file into memory before deserializing it. Any exception, such as a missing
    ''' file, a refused type or corrupt bytes, shows "File non valido" and returns the current
    ''' D_Cur, so assigning the result to D_Cur leaves it unchanged on failure.
    ''' </summary>
    Public Function Read_Data_File(ByVal s_file As String) As Dati_salvati
        'Serializer in un array di byte
        ' apriamo il file binario
        Try
            Dim bf As New BinaryFormatter
            ' The binder must be set before Deserialize runs so that the type check happens before
            ' any object is created.
            bf.Binder = New Dati_salvati_Binder
            Dim b As Byte() = My.Computer.FileSystem.ReadAllBytes(s_file)

            ' DirectCast unboxes the result; the binder has already limited the top-level type to
            ' Dati_salvati.
            Return DirectCast(bf.Deserialize(New MemoryStream(b)), Dati_salvati)
        Catch ex As Exception
            MsgBox("File non valido")
            Return D_Cur
        End Try
    End Function

    ''' <summary>
    ''' Serializes into a MemoryStream first, so an error during serialization happens before the
    ''' file is touched. There is no Try, so file or serialization exceptions reach the caller.
    ''' </summary>
    Public Sub Write_Data_File(ByVal s_file As String, ByVal data As Dati_salvati)
        'Salviamo i dati correnti nella struttura
        'creiamo un serialzer binario
        ' apriamo il file binario
        Dim bf As New BinaryFormatter
        Dim dataStream As New MemoryStream

        bf.Serialize(dataStream, data)

        ' Passing False as the append argument overwrites any existing file rather than adding to
        ' it.
        My.Computer.FileSystem.WriteAllBytes(s_file, dataStream.ToArray(), False)

    End Sub


    ''' <summary>
    ''' Converts the code to a one-character string and compares it as a string, so the result is
    ''' True only for the characters "0" through "9". KeyAscii is read but never changed.
    ''' </summary>
    Public Function ChkNumber(ByRef KeyAscii As Short) As Boolean
        Dim carattere As String = UCase(Chr(KeyAscii))
        If carattere >= "0" And carattere <= "9" Then
            ChkNumber = True
        Else
            ChkNumber = False
        End If
    End Function

    Function ChkBackSpace(ByRef KeyAscii As Short) As Boolean
        ' Keys.Back has the value 8, the backspace character code.
        If KeyAscii = System.Windows.Forms.Keys.Back Then
            ChkBackSpace = True
        Else
            ChkBackSpace = False
        End If
    End Function

    Function ChkPunto(ByRef KeyAscii As Short) As Boolean
        ' 46 is the ASCII code of the period.
        If KeyAscii = 46 Then
            ChkPunto = True
        Else : ChkPunto = False
        End If
    End Function

    Function ChkPunto2(ByRef KeyAscii As Short) As Boolean
        ' Accepts either 46 (period) or 44 (comma), so either character is allowed as a decimal
        ' separator.
        If KeyAscii = 46 Or KeyAscii = 44 Then
            ChkPunto2 = True
        Else : ChkPunto2 = False
        End If
    End Function

End Module
