' One class a job of ../shared/JOBS.md (Start is in StartTests.vb), each through Form1 as the program
' joins it, with the checks that the job's code makes grouped beside it.

Public Class InitialiseTests

    <Fact>
    Public Sub Scanner_ReadsTheBoardTheConfigAndThePresets()
        Using form = Open()
            Click(form, "Scanner")
            ' Each box here is filled from the default Config. M_cur comes from M_curpos 4700,
            ' M_MaxPos from Hi_pos 9500, M_LowPos from Low_pos 500, Interval from Interval1,
            ' Run_pwr and Idle_pwr from Pwr_run and Pwr_idle, and TuneDsp2 and TuneDsp1 from
            ' Tune_steps 10. Pwr_dsp1 shows the idle power of 20 while nothing moves.
            Assert.Equal({"1", "1", "4700", "9500", "500", "1", "80", "20", "10", "10", "20"},
                {"DeviceCnt", "MotorCnt", "M_cur", "M_MaxPos", "M_LowPos", "Interval", "Run_pwr", "Idle_pwr", "TuneDsp2", "TuneDsp1", "Pwr_dsp1"}.Select(Function(n) Shown(form, n)))
            ' Band :1 picks the second band, 80m. Its presets run from 3.500 to 3.570, and the
            ' position and frequency come from the config's first line.
            Assert.Equal({"80m", "Preset 80m", "3.500", "3.570", "4700", "3.629  MHz", "Ready"},
                {"Band", "Preset_select", "Mdsp1", "Mdsp8", "Position", "FreqDisplay", "Status"}.Select(Function(n) Shown(form, n)))
        End Using
    End Sub

    <Fact>
    Public Sub Scanner_UnknownConfigKey_ShowsAMessageAndLoadingGoesOn()
        ' The unknown key sits on the same line as Hi_pos, just before it, so M_MaxPos showing
        ' 9500 proves that the line after the bad key is still read.
        Using form = Open(Config(extra:="Colour :3 ;" & vbCrLf))
            Assert.Equal({"error in config file!!"}, Messages(Sub() Click(form, "Scanner")))
            Assert.Equal("9500", Shown(form, "M_MaxPos"))
            Assert.Equal("Ready", Shown(form, "Status"))
        End Using
    End Sub

    <Fact>
    Public Sub Scanner_PositionBelowLowPos_WarnsAndLoadingGoesOn()
        ' 400 is 100 steps under the default Low_pos of 500. The program warns once, yet still
        ' shows that position.
        Using form = Open(Config(position:=400))
            Assert.Equal({"Stepper position must be >= LowPos in config file"}, Messages(Sub() Click(form, "Scanner")))
            Assert.Equal("400", Shown(form, "Position"))
            Assert.Equal("Ready", Shown(form, "Status"))
        End Using
    End Sub

End Class

Public Class BandTests

    <Fact>
    Public Sub Band_FillsThePresetBoxesOfThatBand()
        Using form = Open()
            Click(form, "Scanner")
            ' Index 3 is 40m. Presets(3) starts at 7.000 MHz and climbs 0.01 MHz a preset, so
            ' Mdsp8 shows 7.070. The frequency display shows Preset? instead of a number.
            CType(Find(form, "Band"), ComboBox).SelectedIndex = 3
            Assert.Equal({"Preset 40m", "7.000", "7.070", "Preset?"},
                {"Preset_select", "Mdsp1", "Mdsp8", "FreqDisplay"}.Select(Function(n) Shown(form, n)))
        End Using
    End Sub

End Class

Public Class PresetTests

    <Theory>
    <InlineData("en-US", "3.500  MHz")>
    <InlineData("de-DE", "3,500  MHz")>
    Public Sub Preset_RunsToItsStepAndSavesThePosition(culture As String, frequency As String)
        ' Both cultures run the same steps. The display follows the thread's decimal separator,
        ' while the saved config line keeps a point in either culture.
        InCulture(culture,
            Sub()
                Using form = Open()
                    Click(form, "Scanner")
                    ' M1s is preset 0 of 80m, which Presets(1) puts at step 5000 and 3.500 MHz,
                    ' 300 steps above the start at 4700.
                    Click(form, "M1s")
                    ' Status is read straight after the click, so the move is still running when
                    ' Click returns. WaitReady then pumps messages until the move ends.
                    Assert.Equal("Running!", Shown(form, "Status"))
                    WaitReady(form)
                    Assert.Equal("5000", Shown(form, "Position"))
                    Assert.Equal(frequency, Shown(form, "FreqDisplay"))
                    ' Once the move ends, the power display is back at the idle power of 20.
                    Assert.Equal("20", Shown(form, "Pwr_dsp1"))
                    Assert.Equal("M_curpos :5000: 3.500 ;", SavedConfig()(0))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Preset_AtTheCurrentPosition_DoesNotMove()
        Using form = Open()
            Click(form, "Scanner")
            ' M4s is preset 3, at 5000 − 3 × 100 = 4700, which is exactly the start position.
            Assert.Equal({"No action: same frequency"}, Messages(Sub() Click(form, "M4s")))
            Assert.Equal("Ready", Shown(form, "Status"))
        End Using
    End Sub

    <Theory>
    <InlineData("M1s", 500, 5000)>
    <InlineData("M8s", 4300, 9500)>
    Public Sub Preset_OnALimit_DoesNotMove(button As String, low As Integer, high As Integer)
        ' M1s aims at 5000, which equals the high limit. M8s aims at 5000 − 700 = 4300, which
        ' equals the low limit. Either way there is no message and no move.
        Using form = Open(Config(low, high))
            Click(form, "Scanner")
            Assert.Empty(Messages(Sub() Click(form, button)))
            Assert.Equal("Ready", Shown(form, "Status"))
            Assert.Equal("4700", Shown(form, "Position"))
        End Using
    End Sub

    <Fact>
    Public Sub Preset_WhileAMoveRuns_IsRefusedAndTheFirstMoveEndsAtItsTarget()
        Using form = Open()
            Click(form, "Scanner")
            ' The second click comes while the first move is running. It gives the one refusal,
            ' and it does not redirect the first move.
            Assert.Equal({"Oeps! Stepper is running."}, Messages(Sub()
                                                                      Click(form, "M1s")
                                                                      Click(form, "M8s")
                                                                  End Sub))
            WaitReady(form)
            Assert.Equal("5000", Shown(form, "Position"))
        End Using
    End Sub

End Class

Public Class TuneTests

    <Fact>
    Public Sub Tune_MovesByTheTuneStepsAndTheFrequencyByTheBandsRate()
        Using form = Open()
            Click(form, "Scanner")
            ' Tune_steps is 10. Tune_Up lowers the position by 10 steps and raises the frequency
            ' by 10 × 0.01 / 100 = 0.001 MHz, the rate between the 80m presets.
            Click(form, "Tune_Up")
            WaitReady(form)
            Assert.Equal({"4690", "3.630  MHz"}, {Shown(form, "Position"), Shown(form, "FreqDisplay")})
            Click(form, "Tune_Down")
            WaitReady(form)
            Assert.Equal({"4700", "3.629  MHz"}, {Shown(form, "Position"), Shown(form, "FreqDisplay")})
        End Using
    End Sub

    <Theory>
    <InlineData("Tune_Up", 4695, 9500, "Invalid steps: position passes End")>
    <InlineData("Tune_Down", 500, 4705, "Invalid steps: position > Maxpos")>
    Public Sub Tune_PastALimit_IsRefused(button As String, low As Integer, high As Integer, message As String)
        ' Tune_Up would reach 4690, below a low limit of 4695. Tune_Down would reach 4710, above a
        ' high limit of 4705. Both are refused before moving.
        Using form = Open(Config(low, high))
            Click(form, "Scanner")
            Assert.Equal({message}, Messages(Sub() Click(form, button)))
            Assert.Equal({"Ready", "4700", "3.629  MHz"}, {Shown(form, "Status"), Shown(form, "Position"), Shown(form, "FreqDisplay")})
        End Using
    End Sub

End Class

Public Class StoreTests

    <Theory>
    <InlineData("en-US", "3.555  MHz")>
    <InlineData("de-DE", "3,555  MHz")>
    Public Sub Store_KeepsThePositionAndFrequencyInThatPresetAndScannerReadsItBack(culture As String, frequency As String)
        InCulture(culture,
            Sub()
                Using form = Open()
                    Click(form, "Scanner")
                    CType(Find(form, "TabControl1"), TabControl).SelectedIndex = 0
                    Find(form, "Mdsp2").Text = "3.555"
                    ' M1 becomes visible only some time after Mdsp2's text changes, so the
                    ' messages are pumped for up to 5 s.
                    PumpUntil(Function() Find(form, "M1").Visible, 5)
                    Assert.True(Find(form, "M1").Visible)
                    Click(form, "M1")
                    Assert.False(Find(form, "M1").Visible)
                    Assert.Equal(frequency, Shown(form, "FreqDisplay"))
                    ' Preset 1 of 80m, 4900 steps and 3.51 MHz, is replaced by the current 4700
                    ' steps and the typed 3.555. The file keeps a point even under de-DE.
                    Assert.Equal(Presets(1).Replace("4900:3.51:", "4700:3.555:"), File.ReadAllText("Pre80.cfg"))
                    Assert.Equal("M_curpos :4700: 3.555 ;", SavedConfig()(0))
                End Using
                ' This second form opens in the same folder without calling Folder again, so
                ' Scanner reads the preset file that was just stored.
                Using again As New WindowsApplication1.Form1()
                    again.Show()
                    Click(again, "Scanner")
                    Assert.Equal("3.555", Shown(again, "Mdsp2"))
                End Using
            End Sub)
    End Sub

End Class

Public Class CalibrateTests

    <Fact>
    Public Sub Cal_GivesThePositionTheLastPresetsStepWithoutMoving()
        Using form = Open()
            Click(form, "Scanner")
            ' M1s moves to 5000, then Tune_Up to 4990. Cal brings the position back to 5000 and
            ' 3.500 MHz at once, with no WaitReady needed.
            Click(form, "M1s")
            WaitReady(form)
            Click(form, "Tune_Up")
            WaitReady(form)
            Click(form, "Cal")
            Assert.Equal({"Ready", "5000", "3.500  MHz"}, {Shown(form, "Status"), Shown(form, "Position"), Shown(form, "FreqDisplay")})
            Assert.Equal("M_curpos :5000: 3.500 ;", SavedConfig()(0))
        End Using
    End Sub

End Class

Public Class SettingsTests

    <Fact>
    Public Sub Actuate_SavesTheSettingsBoxes()
        Using form = Open()
            Click(form, "Scanner")
            ' Each entry is a box name and its new text. TuneDsp2 ends up saved as Tune_steps.
            For Each box In {"M_cur=4800", "M_MaxPos=9000", "M_LowPos=600", "Interval=3", "Run_pwr=90", "Idle_pwr=10", "TuneDsp2=20"}
                Dim nameAndText = box.Split("="c)
                Find(form, nameAndText(0)).Text = nameAndText(1)
            Next
            Click(form, "Actuate")
            Assert.Equal("4800", Shown(form, "Position"))
            ' The first line takes the new position but keeps 3.629 MHz. The final empty element
            ' comes from the file ending with a line break.
            Assert.Equal({"M_curpos :4800: 3.629 ;", "Band :1 ;", "Hi_pos :9000 ;", "Low_pos :600 ;", "Interval1 :3 ;", "Pwr_run :90 ;", "Pwr_idle :10 ;", "Tune_steps:20 ;", ""},
                SavedConfig())
        End Using
    End Sub

End Class

Public Class PowerTests

    <Fact>
    Public Sub PowerMode_SetsRunIdleOrNoPower()
        Using form = Open()
            Click(form, "Scanner")
            ' Pwr_On shows Run_pwr 80, Pwr_Off shows 0 and Pwr_Auto shows Idle_pwr 20. PowerLed is
            ' red only for Pwr_On.
            For Each mode In {"Pwr_On=80", "Pwr_Off=0", "Pwr_Auto=20"}
                Dim radioAndPower = mode.Split("="c)
                CType(Find(form, radioAndPower(0)), RadioButton).Checked = True
                Assert.Equal({radioAndPower(1), radioAndPower(1)}, {Shown(form, "Pwr_dsp1"), Shown(form, "Pwr_dsp2")})
                Assert.Equal(If(radioAndPower(0) = "Pwr_On", Color.Red, Color.LightGray), Find(form, "PowerLed").BackColor)
            Next
        End Using
    End Sub

End Class

Public Class HelpTests

    <Fact>
    Public Sub HelpLabels_ShowTheirMessages()
        Using form = Open()
            ' Scanner is never clicked, so the help labels answer before any file is loaded.
            Dim shownTexts = Messages(Sub()
                                          For Each label In {"Calibrate", "ConfigHelp", "Init_Help"}
                                              Click(form, label)
                                          Next
                                      End Sub)
            ' The three texts arrive in the order the labels were clicked.
            Assert.Equal(3, shownTexts.Count)
            Assert.StartsWith("Calibrate due to seasonal influences.", shownTexts(0))
            Assert.StartsWith("There are 5 configuration files:", shownTexts(1))
            Assert.StartsWith("All settings okay!", shownTexts(2))
        End Using
    End Sub

End Class

Public Class ExitTests

    <Fact>
    Public Sub Escape_DropsThePowerAndClosesTheWindow()
        Using form = Open()
            Click(form, "Scanner")
            ' The control is kept before Escape, because the form is disposed afterwards.
            Dim power = Find(form, "Pwr_dsp1")
            Assert.Empty(Messages(Sub() Click(form, "Escape")))
            Assert.Equal("0", power.Text)
            Assert.True(form.IsDisposed)
        End Using
    End Sub

End Class
