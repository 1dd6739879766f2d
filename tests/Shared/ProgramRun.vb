Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts FormMain as My.Application does, on a thread of its own with a message loop, and lets a
''' test act on it there as a user would: clicks, typing, answers to dialogs and message boxes.
''' </summary>
Public Class ProgramRun
    Implements IDisposable

    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Public Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    Public Shared ReadOnly DefaultDir As String = Path.Combine(Folder, "Default")

    Shared Sub New()
        ' Application.StartupPath is taken from the command line, which names the test host here:
        ' the program is given its own, as when it is started from its folder.
        mono_runtime_set_main_args(1, {Path.Combine(Folder, "GestioneschedaRenvilio.exe")})
        ' Each start leaves the board link's worker running on a pool thread.
        ThreadPool.SetMinThreads(32, 32)
        ' Mono's file dialog opens in the desktop folder when the program names none, and refuses
        ' any file while that folder is missing, as it is on a bare machine.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
    End Sub

    Public Form As FormMain
    Private failure As Exception
    Public ReadOnly StartMessages As New List(Of String)
    Private ReadOnly Shown As New ManualResetEventSlim

    ''' <summary>
    ''' A first start unless keepSettings: def_data.dat is removed before. messagesAtStart message
    ''' boxes that the start shows are closed and kept in StartMessages.
    ''' </summary>
    Public Sub New(Optional ByVal keepSettings As Boolean = False, Optional ByVal messagesAtStart As Integer = 0)
        If Not keepSettings Then File.Delete(Path.Combine(DefaultDir, "def_data.dat"))
        Dim ui As New Thread(Sub()
                                 Try
                                     Form = New FormMain
                                     AddHandler Form.Shown, Sub() Shown.Set()
                                     Application.Run(Form)
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Dim limit As Date = Now.AddSeconds(60)
        Do Until (Form IsNot Nothing AndAlso Form.IsHandleCreated) OrElse failure IsNot Nothing OrElse Now > limit
            Thread.Sleep(20)
        Loop
        Assert.True(failure Is Nothing, "the program failed to start: " & failure?.ToString)
        For i = 1 To messagesAtStart
            StartMessages.Add(CloseMessage())
        Next
        Assert.True(Shown.Wait(60000), "the main window did not open")
    End Sub

    Public Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        Dim pending = Form.BeginInvoke(f)
        ' The window's thread ends when an event handler throws: say so instead of waiting forever.
        Assert.True(pending.AsyncWaitHandle.WaitOne(60000), "the program stopped answering: " & failure?.ToString)
        Return Form.EndInvoke(pending)
    End Function

    Public Sub OnUi(ByVal a As Action)
        OnUi(Function()
                 a()
                 Return True
             End Function)
    End Sub

    ''' <summary>For a click that opens a modal window: the call returns at once.</summary>
    Public Sub Post(ByVal a As Action)
        Form.BeginInvoke(a)
    End Sub

    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), ByVal what As String, Optional ByVal seconds As Integer = 20)
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until OnUi(condition)
            If Now > limit Then Assert.True(False, "timed out waiting for " & what)
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Clicks a button as a user does, on its tab; a window it opens is left open.</summary>
    Public Sub Click(ByVal button As Control)
        Post(Sub()
                 Dim page As Control = button.Parent
                 Do Until TypeOf page Is TabPage
                     page = page.Parent
                 Loop
                 Form.TabControlMain.SelectedTab = page
                 CType(button, IButtonControl).PerformClick()
             End Sub)
    End Sub

    ''' <summary>Waits for a modal window of type T to be running and returns it.</summary>
    Public Function WaitForWindow(Of T As Form)() As T
        Dim found As T = Nothing
        WaitUntil(Function()
                      found = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)
                      Return found IsNot Nothing
                  End Function, GetType(T).Name)
        Return found
    End Function

    ''' <summary>Waits for a message box, closes it and returns its text.</summary>
    Public Function CloseMessage() As String
        Dim box As Form = Nothing
        WaitUntil(Function()
                      box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso f.GetType.Name = "MessageBoxForm")
                      Return box IsNot Nothing
                  End Function, "a message box")
        Dim text As String = OnUi(Function()
                                      Dim shown As String = box.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                                      box.Close()
                                      Return shown
                                  End Function)
        WaitUntil(Function() Not box.Visible, "the message box to close")
        Return text
    End Function

    ''' <summary>
    ''' Waits for the file dialog to open, types the file name into it and confirms, or cancels it
    ''' when fileName is Nothing. Returns the name the program suggested.
    ''' </summary>
    Public Function AnswerDialog(ByVal dialog As FileDialog, ByVal fileName As String) As String
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim window As Form = GetType(CommonDialog).GetField("form", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
        WaitUntil(Function() window.Visible AndAlso window.Modal, "the file dialog")
        Dim suggested As String = OnUi(Function()
                                           Dim nameBox As ComboBox = field("fileNameComboBox").GetValue(dialog)
                                           Dim shown As String = nameBox.Text
                                           If fileName Is Nothing Then
                                               CType(field("cancelButton").GetValue(dialog), Button).PerformClick()
                                           Else
                                               nameBox.Text = fileName
                                               CType(field("openSaveButton").GetValue(dialog), Button).PerformClick()
                                           End If
                                           Return shown
                                       End Function)
        WaitUntil(Function() Not window.Visible, "the file dialog to close")
        Return suggested
    End Function

    ''' <summary>Types one character into a field: its KeyPress handlers decide whether it goes in.</summary>
    Public Function Typed(ByVal box As TextBox, ByVal key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        OnUi(Sub() GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {e}))
        Return Not e.Handled
    End Function

    ''' <summary>Opens the four tabs behind the password gate.</summary>
    Public Sub UnlockTabs()
        OnUi(Sub()
                 For i = 0 To 3
                     Form.TabControlMain.TabPages(i).Enabled = True
                 Next
             End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub() Form.Close())
    End Sub
End Class
