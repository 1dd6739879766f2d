''' <summary>The jobs that need no board: each test starts the program with no board plugged in.</summary>
Public Class SettingsTests

    Private Shared ReadOnly TempDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "settings-tests-" & Guid.NewGuid.ToString("N"))).FullName

    <Fact>
    Public Sub FirstStartShowsAndWritesTheDefaultsNextStartReadsThem()
        Dim dataFile = Path.Combine(ProgramRun.DefaultDir, "def_data.dat")
        Using run As New ProgramRun
            Dim f = run.Form
            run.OnUi(Sub()
                         Assert.Equal(4, f.TabControlMain.SelectedIndex)
                         Assert.Equal({False, False, False, False, True, True}, f.TabControlMain.TabPages.Cast(Of TabPage).Select(Function(p) p.Enabled))
                         Assert.Equal(File.ReadAllLines(Path.Combine(ProgramRun.DefaultDir, "JoystickT_Model.txt")), f.ComboBoxJoystickTipo.Items.Cast(Of String))
                         Assert.Equal(File.ReadAllLines(Path.Combine(ProgramRun.DefaultDir, "Engine_Model.txt")), f.ComboBoxEngine.Items.Cast(Of String))
                         Assert.Equal({"85", "80", "60", "5", "30", "2600", "0,8"}, {f.TextBox_W_0.Text, f.TextBox_FNR_0.Text, f.TextBox_2B_0.Text, f.TextBoxDecRampaRapido.Text, f.TextBoxSlowMotion_S.Text, f.TextBoxAttRidPotenza.Text, f.TextBoxTollJoysticks.Text})
                     End Sub)
            run.UnlockTabs()
            run.WaitUntil(Function() f.ButtonLoadFile.Enabled, "the disconnected state")
            run.OnUi(Sub()
                         Assert.Equal(Color.Red, f.LabelConnected.BackColor)
                         Assert.False(f.ButtonLoadFlash.Enabled Or f.ButtonSaveFlash.Enabled Or f.ButtonSaveFlashCustom.Enabled)
                     End Sub)
        End Using
        Dim saved = Read_Data_File(dataFile)
        Assert.Equal(85.0F, saved.J_W(0))
        saved.pc_slow_motion = 42
        saved.RPM_AttRidPotenza = 2400
        Write_Data_File(dataFile, saved)

        ' No profile is named in def_data.dat, so the next start falls back to the default curves.
        Using run As New ProgramRun(keepSettings:=True, messagesAtStart:=2)
            Assert.Equal({"File .hyd not found - loading default values", "File .joy not found - loading default values"}, run.StartMessages)
            Assert.Equal({"42", "2400"}, run.OnUi(Function() {run.Form.TextBoxSlowMotion_S.Text, run.Form.TextBoxAttRidPotenza.Text}))
        End Using

        ' Table version 0.1 with its profiles at hand: the dead-man list shows the stored EV_Boom.
        saved.tab_sub_ver = 1
        saved.EV_Boom = 100
        saved.n_joystick_nome = "TestDeadMan"
        saved.n_hydraulic_nome = "TestDeadMan"
        Dim profiles = {".joy", ".hyd"}.Select(Function(ext) Path.Combine(ProgramRun.DefaultDir, "TestDeadMan" & ext)).ToArray()
        Try
            For Each target In profiles.Append(dataFile)
                Write_Data_File(target, saved)
            Next
            Using run As New ProgramRun(keepSettings:=True)
                run.UnlockTabs()
                Assert.Equal({True, 1}, run.OnUi(Function() New Object() {run.Form.ComboBoxDeadMan.Enabled, run.Form.ComboBoxDeadMan.SelectedIndex}))
                Assert.Equal(100US, D_Cur.EV_Boom)
            End Using
        Finally
            For Each profile In profiles
                File.Delete(profile)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub LockedTabAsksForThePasswordAndCancelOrAWrongOneUnlocksNothing()
        Using run As New ProgramRun
            Dim tabs = run.Form.TabControlMain
            run.Post(Sub() tabs.SelectedIndex = 0)
            Dim login = run.WaitForWindow(Of LoginForm)()
            run.OnUi(Sub() login.Cancel.PerformClick())
            ' While the login is open Mono already reports the tab asked for, until Selecting ends.
            run.WaitUntil(Function() login.IsDisposed AndAlso tabs.SelectedIndex = 4, "the tab to stay on Read Values")

            run.Post(Sub() tabs.SelectedIndex = 2)
            login = run.WaitForWindow(Of LoginForm)()
            run.OnUi(Sub()
                         login.PasswordTextBox.Text = "not the password"
                         login.OK.PerformClick()
                     End Sub)
            run.WaitUntil(Function() login.IsDisposed AndAlso tabs.SelectedIndex = 4, "the tab to stay on Read Values")
            run.OnUi(Sub()
                         Assert.False(tabs.TabPages(0).Enabled Or tabs.TabPages(1).Enabled Or tabs.TabPages(2).Enabled Or tabs.TabPages(3).Enabled)
                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub FieldsTakeOnlyNumbersAndEachEditReachesItsSettingWithItsRules()
        Using run As New ProgramRun
            Dim f = run.Form
            run.UnlockTabs()
            For Each key In "0123456789.," & ChrW(8)
                Assert.True(run.Typed(f.TextBox_W_2, key), "refused " & AscW(key))
            Next
            For Each key In "a-+ e"
                Assert.False(run.Typed(f.TextBoxIncRPM, key), "took " & key)
            Next
            run.OnUi(Sub()
                         f.TextBox_W_2.Text = "12.5"
                         f.TextBox_FNR_4.Text = "150"
                         f.TextBox_1B_1.Text = "41"
                         f.TextBoxSlowMotion_S.Text = "101"
                         f.TextBoxIncRPM.Text = "350.7"
                         f.TextBoxDecRampaLento.Text = "1"
                         f.TextBoxDecRampaRapido.Text = ""
                         f.TextBox_T_3.Text = ""
                         f.TextBoxTollJoysticks.Text = "150,5"
                         f.TextBoxModel.Text = New String("M"c, 25)
                     End Sub)
            Assert.Equal(12.5F, D_Cur.J_W(2))
            Assert.Equal(0.0F, D_Cur.J_FNR(4))
            Assert.Equal("150", run.OnUi(Function() f.TextBox_FNR_4.Text))
            Assert.Equal(41.0F, D_Cur.V_1B(1))
            Assert.Equal(0.0F, D_Cur.pc_slow_motion)
            Assert.Equal(350US, D_Cur.inc_acc_RPM)
            Assert.Equal(2US, D_Cur.dec_rampa_lento)
            Assert.Equal(2US, D_Cur.dec_rampa_rapido)
            Assert.Equal(0.0F, D_Cur.J_T(3))
            Assert.Equal(150.5F, D_Cur.Delta_err_Joystick)
            Assert.Equal(New String("M"c, 20), D_Cur.model)
        End Using
    End Sub

    <Fact>
    Public Sub ProfilesAreSavedListedAndLoadedAndAMissingOneGivesTheDefaults()
        Dim names = {"TestLift", "TestCrane"}
        Try
            Using run As New ProgramRun
                Dim f = run.Form
                run.UnlockTabs()
                For Each name In names
                    run.OnUi(Sub() f.TextBox_W_0.Text = If(name = "TestLift", "11", "22"))
                    run.Click(f.ButtonSaveJoystick)
                    run.AnswerDialog(f.SaveFileDialog, Path.Combine(ProgramRun.DefaultDir, name & ".joy"))
                    run.WaitUntil(Function() f.ComboBoxJoystick.Items.Contains(name), name & " in the list")
                Next
                run.Click(f.ButtonSaveHydraulic)
                run.AnswerDialog(f.SaveFileDialog, Path.Combine(ProgramRun.DefaultDir, "TestFlow.hyd"))
                run.WaitUntil(Function() f.ComboBoxHydraulic.Items.Contains("TestFlow"), "TestFlow in the list")

                run.OnUi(Sub()
                             f.TextBox_W_0.Text = "5"
                             f.ComboBoxJoystick.SelectedItem = "TestLift"
                         End Sub)
                Assert.Equal("11", run.OnUi(Function() f.TextBox_W_0.Text))
                Assert.Equal(11.0F, D_Cur.J_W(0))

                File.Delete(Path.Combine(ProgramRun.DefaultDir, "TestCrane.joy"))
                run.Post(Sub() f.ComboBoxJoystick.SelectedItem = "TestCrane")
                Assert.Equal("File .joy not found - loading default values", run.CloseMessage())
                run.WaitUntil(Function() f.TextBox_W_0.Text = "85", "the default curve")
                Assert.DoesNotContain("TestCrane", run.OnUi(Function() f.ComboBoxJoystick.Items.Cast(Of String).ToList()))
            End Using
        Finally
            For Each profile In {"TestLift.joy", "TestCrane.joy", "TestFlow.hyd"}
                File.Delete(Path.Combine(ProgramRun.DefaultDir, profile))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub SettingsFilesAreSavedAndLoadedAndABadOneLeavesTheSettings()
        Dim saved = Path.Combine(TempDir, "machine.dat")
        Dim bad = Path.Combine(TempDir, "notes.dat")
        File.WriteAllText(bad, "not a settings file")
        Using run As New ProgramRun
            Dim f = run.Form
            run.UnlockTabs()
            run.OnUi(Sub()
                         f.TextBoxModel.Text = "Loader"
                         f.TextBoxSerial.Text = "S42"
                         f.TextBoxPedaleAccMax.Text = "77"
                         f.TextBox_T_3.Text = "44"
                     End Sub)
            run.WaitUntil(Function() f.ButtonSaveFile.Enabled, "Save to File")
            run.Click(f.ButtonSaveFile)
            Assert.Equal("Loader_S42", run.AnswerDialog(f.SaveFileDialog, saved))
            run.WaitUntil(Function() File.Exists(saved), "the settings file")

            run.OnUi(Sub()
                         f.TextBoxPedaleAccMax.Text = "60"
                         f.TextBoxModel.Text = "Other"
                     End Sub)
            run.Click(f.ButtonLoadFile)
            run.AnswerDialog(f.OpenFileDialog, saved)
            ' The file names no profile, so the curves fall back to the defaults.
            run.CloseMessage()
            run.CloseMessage()
            run.WaitUntil(Function() f.TextBoxPedaleAccMax.Text = "77", "the loaded settings")
            Assert.Equal("Loader", run.OnUi(Function() f.TextBoxModel.Text))

            run.OnUi(Sub() f.TextBoxPedaleAccMax.Text = "66")
            run.Click(f.ButtonLoadFile)
            run.AnswerDialog(f.OpenFileDialog, bad)
            Assert.Equal("File non valido", run.CloseMessage())
            run.CloseMessage()
            run.CloseMessage()
            Assert.Equal({"66", "Loader"}, run.OnUi(Function() {f.TextBoxPedaleAccMax.Text, f.TextBoxModel.Text}))
            run.OnUi(Sub() f.TextBox_W_1.Text = "12")
            Assert.Equal(12.0F, D_Cur.J_W(1))
        End Using
    End Sub

    <Fact>
    Public Sub OpenSettingsDirectoryStartsTheFileManagerOnTheSettingsFolder()
        Dim bin = Directory.CreateDirectory(Path.Combine(TempDir, "bin")).FullName
        Dim opened = Path.Combine(TempDir, "opened.txt")
        Dim manager = Path.Combine(bin, "explorer.exe")
        File.WriteAllText(manager, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > '" & opened & "'" & vbLf)
        Process.Start("chmod", "+x " & manager).WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & searchPath)
        Try
            Using run As New ProgramRun
                run.UnlockTabs()
                run.Click(run.Form.ButtonOpenDirectory)
                Dim limit = Now.AddSeconds(20)
                Do Until File.Exists(opened) AndAlso File.ReadAllText(opened) <> "" OrElse Now > limit
                    Threading.Thread.Sleep(50)
                Loop
                Assert.Equal(ProgramRun.Folder & "\Default", File.ReadAllText(opened))
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub

    <Fact>
    Public Sub FirmwareFileIsReadIntoSortedBlocksAndABadLineShowsTheFormatError()
        Dim program = Path.Combine(TempDir, "prog.hex")
        Dim image = HexFile.WriteSample(program)
        Dim bad = Path.Combine(TempDir, "readme.hex")
        File.WriteAllLines(bad, {"firmware notes", ":00000001FF"})
        Using run As New ProgramRun
            Dim f = run.Form
            run.UnlockTabs()
            run.Click(f.ButtonFirmware)
            run.AnswerDialog(f.OpenFileDialog, program)
            run.WaitUntil(Function() f.ButtonCaricaFirmware.Enabled, "Load Firmware")
            Assert.Equal({0L, 512L, 65536L}, buf_prog.Select(Function(b) b.base_address))
            Assert.All(buf_prog, Sub(b) Assert.Equal(512, b.b_prog.Length))
            For Each pair In image
                Dim block = buf_prog.Single(Function(b) b.base_address = (pair.Key \ 512) * 512)
                Assert.Equal(pair.Value, block.b_prog(pair.Key Mod 512))
            Next
            Dim dump = File.ReadAllText(Path.Combine(TempDir, "prog.txt"))
            Assert.Contains("1F0" & vbTab & vbTab & " " & Hex(image(&H1F0)), dump)

            run.Click(f.ButtonFirmware)
            run.AnswerDialog(f.OpenFileDialog, bad)
            Assert.Equal("Errore formato file f", run.CloseMessage())
            ' The failed load emptied the blocks: there is nothing left to upload.
            Assert.False(run.OnUi(Function() f.ButtonCaricaFirmware.Enabled))
        End Using
    End Sub
End Class
