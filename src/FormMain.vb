' Declares the main window's controls as fields: test check boxes, text boxes for delay, voltage,
' tolerance, version and alarm code, firmware file and loading controls, an alarm list and a
' dead-man selector. The DesignerGenerated attribute marks the class as Windows Forms designer
' code, and being Partial lets its other declarations add the logic that uses these fields.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The settings folder: Default beside the program.
    ''' </summary>
    Private Base_Dir As String
    ''' <summary>
    ''' With WithEvents, methods that name a field in a Handles clause are bound to the control held
    ''' in that field; assigning a new control moves the binding to it, and while the field is
    ''' Nothing no handler runs.
    ''' </summary>
    Friend WithEvents CheckBoxTest_1B As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTest_1A As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTest_Stacco As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTest_FaultLamp As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTest_SVM As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTest_SDM As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTest_Blocco As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTest_Reverse As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxDelayDeadMan As System.Windows.Forms.TextBox
    Friend WithEvents LabelDelayDeadMan As System.Windows.Forms.Label
    Friend WithEvents ButtonFirmware As System.Windows.Forms.Button
    Friend WithEvents ButtonCaricaFirmware As System.Windows.Forms.Button
    Friend WithEvents TextBoxFile As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Setting Value outside Minimum through Maximum throws ArgumentOutOfRangeException, so
    ''' progress must be clamped to that range.
    ''' </summary>
    Friend WithEvents ProgressBarLoadFirmware As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBoxAssVRidPotenza As System.Windows.Forms.TextBox
    Friend WithEvents LabelVRidPotenza As System.Windows.Forms.Label
    Friend WithEvents LabelRidPotenza As System.Windows.Forms.Label
    Friend WithEvents TextBoxVAssBat As System.Windows.Forms.TextBox
    Friend WithEvents LabelAssBat As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTest_RidPotenza As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxTollJoysticks As System.Windows.Forms.TextBox
    Friend WithEvents LabelTolleranzaJoystick As System.Windows.Forms.Label
    Friend WithEvents TextBoxVer As System.Windows.Forms.TextBox
    Friend WithEvents LabelVer As System.Windows.Forms.Label
    Friend WithEvents LabelVEVBoom As System.Windows.Forms.Label
    Friend WithEvents LabelEVBoom As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDeadMan As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SelectedIndex is -1 when no item is chosen, so readers must handle that case.
    ''' </summary>
    Friend WithEvents ComboBoxDeadMan As System.Windows.Forms.ComboBox
    Friend WithEvents ListBoxAlarm As System.Windows.Forms.ListBox
    Friend WithEvents LabelAlarmList As System.Windows.Forms.Label
    Friend WithEvents TextBoxAlarmCode As System.Windows.Forms.TextBox
    Friend WithEvents LabelAlarmCode As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveFlashCustom As System.Windows.Forms.Button

End Class
