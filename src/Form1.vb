' Drives a single stepper motor through native calls. It moves the motor to stored step positions,
' each paired with a frequency in MHz, across four bands, and keeps track of where the motor is.
' Initiate opens the board, loads the general config file and four preset files into form fields
' and the Pre array, and then applies idle power. Every move sets fields, calls SetStepper, then
' RunStepper, after which MotorRunTimer polls the board until no steps remain, drops to idle power
' and rewrites the config file. M_curpos, steps, LeftRight, Energy, bnd and the Run flag are
' shared by all handlers, and Run blocks new moves while the motor is turning.
Imports System.IO 'filesystem
Imports Microsoft.VisualBasic.Strings 'Format
Imports Microsoft.VisualBasic.Devices
Imports System.Drawing.Point

Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

    End Sub

#End Region


    Private LocalMousePosition As System.Drawing.Point

    ''' <summary>
    ''' CurDir() is read once when the form is built, so every file path below uses the working
    ''' directory at start-up, not necessarily the program's own folder.
    ''' </summary>
    Dim HomeDir As String = CurDir()
    Dim ConfigFile As String = HomeDir & "\MagLoCon.cfg"
    ''' <summary>
    ''' Holds four preset file paths, indexed by bnd in the same 0..3 order as bandname and the
    ''' first dimension of Pre.
    ''' </summary>
    Dim PreSetFile(3) As String
    Dim LogFile As String = HomeDir & "\LogFile.log"

    Dim count As Integer
    Dim MotorHawkCount As Integer
    Dim BoardNumber As Integer
    Dim MotorType As Integer

    Dim LR As String
    Dim StepMode As String
    Dim Log As String

    ''' <summary>
    ''' Motor steps for the pending move. It is always assigned a positive difference because each
    ''' handler picks LeftRight before subtracting.
    ''' </summary>
    Dim steps As UInteger
    Dim Energy As Integer
    Dim Interval1 As Integer
    Dim Watts As Integer
    Dim LeftRight As Integer
    Dim FullHalf As Integer
    Dim idle As Integer
    Dim StepsRemaining As UInteger
    Dim SaveMcur As UInteger
    ''' <summary>
    ''' Motor position in steps. It is kept in step with M_cur.Text through M_cur_TextChanged and
    ''' updated live by MotorRunTimer_Tick.
    ''' </summary>
    Dim M_curpos As Integer
    Dim M_newpos As Integer
    Dim C_newval As Double
    Dim C_curval As Double
    Dim Max_pos As UInteger
    Dim Low_pos As Integer
    Dim Cdist As Double
    ''' <summary>
    ''' Presets indexed as (band 0..3, preset 0..7, field), where field 0 is the motor step position
    ''' and field 1 is the frequency in MHz shown in the Mdsp boxes.
    ''' </summary>
    Dim Pre(3, 7, 1) As Double
    ''' <summary>
    ''' Frequency currently shown by Set_display; tempdisplay holds a pending value typed into an
    ''' Mdsp box, or the value before a tune step.
    ''' </summary>
    Dim display As Double
    Dim tempdisplay As Double
    Dim Sbut As Integer
    Dim Mbut As Integer
    Dim Low_band_freq As Double
    Dim Hi_band_freq As Double
    Dim Low_band_step As Double
    Dim Hi_band_step As Double
    Dim Delta_step As Double
    Dim Delta_freq As Double
    Dim Step_rate As Double
    Dim Freq_dif As Double
    Dim bnd As Integer
    Dim PreNr As Integer
    Dim PreBut As Integer

    Dim bandname() As String = {"160m", "80m", "60m", "40m"}
    ''' <summary>
    ''' Zero when idle and -1 from RunStepper until MotorRunTimer_Tick sees the move finish; move
    ''' handlers refuse to start while it is nonzero.
    ''' </summary>
    Dim Run As Integer = 0
    Dim Noscan As Integer = 0

#Region "Form tasks"

    ''' <summary>
    ''' Only command-line arguments are examined. With none, the loop body never runs and the tab
    ''' stays at its designer default; with several, each one re-sets the tab, so the last argument
    ''' decides it.
    ''' </summary>
    Private Sub Form1_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim a As String
        For Each a In My.Application.CommandLineArgs
            If a = "/auto" Then
                Initiate()
                TabControl1.SelectedIndex = 0
            Else
                TabControl1.SelectedIndex = 1
            End If
        Next
    End Sub


    Private Sub Scanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scanner.Click

        Call Initiate()

    End Sub


    ''' <summary>
    ''' Order matters: the board must be opened and typed before SetStepper is used, and the config
    ''' and preset files must be loaded before Fill_Band and the limit fields are read back from
    ''' their text boxes.
    ''' </summary>
    Private Sub Initiate() '

        ' Do the initial Hawk init in default mode.
        count = NativeMethods.Sys_Initialise()
        DeviceCnt.Text = count

        '// Check to make sure we have a Motor Hawk connected.
        MotorHawkCount = NativeMethods.Sys_GetMotorHawkCount()
        MotorCnt.Text = MotorHawkCount

        '// We're only interested in single-board operation.
        If MotorHawkCount = 1 Then

            BoardNumber = 1
            MotorType = 0 'DC Motor

        Else

            MsgBox("# of Boards: " & MotorHawkCount & "  Program only supports 1 Motor Hawk board!")

            ' progexit closes the form, and Exit Sub keeps the rest of the start-up from running
            ' against a board that was not set up.
            progexit()
            Exit Sub

        End If

        ' Motor type 0 is sent to the board right after BoardNumber is fixed to 1.
        NativeMethods.Motor_SetType(BoardNumber, MotorType)

        ' read config file

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(ConfigFile)
            MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            MyReader.SetDelimiters(";")
            Dim currentRow As String()

            'Loop through all fields in the file.
            'If any lines are corrupt, report an error and continue parsing.
            While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()(0).Split(":")

                    ' "M_curpos :500: 3.550 ;" splits into three parts, so M_cur gets "500" and
                    ' display gets Val(" 3.550 ") = 3.55. An unmatched key only shows a message,
                    ' and parsing goes on with the next line.
                    If currentRow(0).Contains("M_curpos") Then
                        M_cur.Text = currentRow(1)
                        display = Val(currentRow(2))
                    ElseIf currentRow(0).Contains("Band") Then
                        bnd = Val(currentRow(1))
                    ElseIf currentRow(0).Contains("Hi_pos") Then
                        M_MaxPos.Text = Val(currentRow(1))
                    ElseIf currentRow(0).Contains("Low_pos") Then
                        M_LowPos.Text = Val(currentRow(1))
                    ElseIf currentRow(0).Contains("Interval1") Then
                        Interval.Text = currentRow(1)
                        Interval1 = Val(Interval.Text)
                    ElseIf currentRow(0).Contains("Pwr_run") Then
                        Run_pwr.Text = currentRow(1)
                        Watts = Val(Run_pwr.Text)
                    ElseIf currentRow(0).Contains("Pwr_idle") Then
                        Idle_pwr.Text = currentRow(1)
                        idle = Val(Idle_pwr.Text) 'get idle power
                    ElseIf currentRow(0).Contains("Tune_steps") Then
                        TuneDsp2.Text = Val(currentRow(1))
                    Else
                        MsgBox("error in config file!!")
                    End If

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using

        ' read 4 preset band text files from app path
        PreSetFile(0) = HomeDir & "\Pre160.cfg"
        PreSetFile(1) = HomeDir & "\Pre80.cfg"
        PreSetFile(2) = HomeDir & "\Pre60.cfg"
        PreSetFile(3) = HomeDir & "\Pre40.cfg"

        For i As Integer = 0 To 3

            ' Each preset file holds one line of sixteen colon-separated values in step:frequency
            ' pairs for presets 0..7, as written by SavePreset, for example
            ' "1200:1.810:1350:1.830:...".
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(PreSetFile(i))

                MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                MyReader.SetDelimiters(";")
                Dim currentRow As String()
                Dim a As Integer = 0
                Dim b As Integer = 0
                ' s runs across both loops, so value 2*a+b of the split line lands in Pre(i, a,
                ' b).
                Dim s As Integer = 0

                'Loop through all fields in the file.
                'If any lines are corrupt, report an error and continue parsing.
                While Not MyReader.EndOfData
                    Try
                        currentRow = MyReader.ReadFields()(0).Split(":")

                        For a = 0 To 7
                            For b = 0 To 1
                                Pre(i, a, b) = Val(currentRow(s))
                                s += 1
                            Next b
                        Next a

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        MsgBox("Line " & ex.Message & "error in Pre" & i & "file. '0=160m....3=40m., Corrupted?")
                    End Try
                End While
            End Using
        Next

        ' Uses the bnd value read from the config file to fill the eight preset boxes and select
        ' the band.
        Fill_Band() 'Fill in all text boxes, combo & lower/upper limits

        ' The limits are read back from the text boxes the config loop filled, so a missing key
        ' leaves whatever the designer put there.
        Max_pos = Val(M_MaxPos.Text)
        Low_pos = Val(M_LowPos.Text)
        M_curpos = Val(M_cur.Text)

        ' This only warns; start-up continues with the out-of-range position.
        If (M_curpos < Low_pos) Then
            MsgBox("Stepper position must be >= LowPos in config file")
        End If

        Position.Text = M_curpos
        ' Idle power is applied with the default direction and the Interval1 value from the
        ' config. If setting Pwr_Auto changes its state, its handler repeats this idle SetStepper.
        Energy = idle 'Auto
        SetStepper()
        Pwr_Auto.Checked = True
        PowerLed.BackColor = Color.LightGray
        Set_display()

        Status.Text = "Ready"
        Status.ForeColor = Color.Chartreuse
        ' The tune step size shown on the main tab is copied from the value loaded into the config
        ' tab.
        TuneDsp1.Text = TuneDsp2.Text

    End Sub

#End Region

#Region " Configuration and variables"

    ''' <summary>
    ''' Runs from the Actuate button and after each finished move, M1 store and Cal. It writes lines
    ''' in the same "key :value ;" form that Initiate parses.
    ''' </summary>
    Private Sub SaveConfig() Handles Actuate.Click 'Save MagLoCon.cfg

        ' Nine slots are declared and only the first eight are filled, so the last pass of the
        ' write loop adds an empty line.
        Dim s(8) As String
        Dim buffer As String

        ' Read string configuration file from config edit boxes
        ' Read numeric configuration data from code
        ' Fill the file with ":" type fields

        s(0) = "M_curpos :" & Val(M_cur.Text) & ": " & display.ToString("F3", Globalization.CultureInfo.InvariantCulture) & " ;"
        s(1) = "Band :" & bnd & " ;"
        s(2) = "Hi_pos :" & Val(M_MaxPos.Text) & " ;"
        s(3) = "Low_pos :" & Val(M_LowPos.Text) & " ;"
        s(4) = "Interval1 :" & Val(Interval.Text) & " ;"
        s(5) = "Pwr_run :" & Val(Run_pwr.Text) & " ;"
        s(6) = "Pwr_idle :" & Val(Idle_pwr.Text) & " ;"
        s(7) = "Tune_steps:" & Val(TuneDsp2.Text) & " ;"

        Position.Text = M_curpos
        Max_pos = Val(M_MaxPos.Text)

        ' The old file is sent to the recycle bin and rebuilt by appending, since WriteAllText
        ' with append creates it again on the first line. DeleteFile throws if the file does not
        ' exist, so the config file must already be present.
        Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(ConfigFile,
             Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
             Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)

        For Each buffer In s
            My.Computer.FileSystem.WriteAllText(ConfigFile, buffer & vbNewLine, True)
        Next buffer

    End Sub

    ''' <summary>
    ''' Rewrites the whole preset file of the current band as one line, each of the sixteen values
    ''' followed by ":". Initiate reads it back pair by pair and ignores the empty element after the
    ''' last colon.
    ''' </summary>
    Private Sub SavePreset() 'Save Pre160.cfg, Pre80.cfg.... etc. config-file

        Dim a As Integer
        Dim b As Integer
        Dim s As String = ""

        ' Add data to string in ":" format
        For a = 0 To 7
            For b = 0 To 1
                ' InvariantCulture keeps a period as the decimal mark so Val parses the file
                ' correctly on any locale.
                s = s & Pre(bnd, a, b).ToString(Globalization.CultureInfo.InvariantCulture) & ":"
            Next b
        Next a

        My.Computer.FileSystem.WriteAllText(PreSetFile(bnd), s, False)
    End Sub

    Private Sub Band_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Band.SelectedValueChanged

        ' SelectedIndex 0..3 matches bandname, PreSetFile and the first index of Pre.
        bnd = Band.SelectedIndex
        Preset_select.Text = "Preset " & bandname(bnd)
        Fill_Band()
        ' The motor has not moved to any preset of the new band, so the frequency readout is
        ' cleared to a prompt.
        FreqDisplay.Text = "Preset?"

    End Sub

    ''' <summary>
    ''' Each Mdsp box write can raise Mdsp1_TextChanged, which sets PreNr and starts Flash. The
    ''' reset of M1 and Flash.Stop at the end cancels that, so loading a band does not look like a
    ''' pending edit.
    ''' </summary>
    Private Sub Fill_Band() 'Fill screen preset fields

        Mdsp1.Text = Pre(bnd, 0, 1).ToString("F3", Globalization.CultureInfo.InvariantCulture)
        Mdsp2.Text = Pre(bnd, 1, 1).ToString("F3", Globalization.CultureInfo.InvariantCulture)
        Mdsp3.Text = Pre(bnd, 2, 1).ToString("F3", Globalization.CultureInfo.InvariantCulture)
        Mdsp4.Text = Pre(bnd, 3, 1).ToString("F3", Globalization.CultureInfo.InvariantCulture)
        Mdsp5.Text = Pre(bnd, 4, 1).ToString("F3", Globalization.CultureInfo.InvariantCulture)
        Mdsp6.Text = Pre(bnd, 5, 1).ToString("F3", Globalization.CultureInfo.InvariantCulture)
        Mdsp7.Text = Pre(bnd, 6, 1).ToString("F3", Globalization.CultureInfo.InvariantCulture)
        Mdsp8.Text = Pre(bnd, 7, 1).ToString("F3", Globalization.CultureInfo.InvariantCulture)

        ' bnd already equals the selected index when called from the band handler, so the combo
        ' does not change and its event does not fire again.
        Band.SelectedIndex = bnd

        M1.BackColor = Color.Black
        Flash.Stop()

    End Sub

#End Region

#Region " Button clicks"

    ''' <summary>
    ''' The preset buttons share this handler. It picks the index from the sender, reads the
    ''' frequency from the matching box and moves from M_curpos to the stored step position.
    ''' </summary>
    Private Sub Freq1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        M1s.Click, M2s.Click, M3s.Click, M4s.Click, M5s.Click, M6s.Click, M7s.Click, M8s.Click

        If Run <> 0 Then
            MsgBox("Oeps! Stepper is running.")
            Exit Sub
        End If

        Dim PB As Integer
        If sender Is M1s Then
            display = Val(Mdsp1.Text)
            PB = 0
        ElseIf sender Is M2s Then
            display = Val(Mdsp2.Text)
            PB = 1
        ElseIf sender Is M3s Then
            display = Val(Mdsp3.Text)
            PB = 2
        ElseIf sender Is M4s Then
            display = Val(Mdsp4.Text)
            PB = 3
        ElseIf sender Is M5s Then
            display = Val(Mdsp5.Text)
            PB = 4
        ElseIf sender Is M6s Then
            display = Val(Mdsp6.Text)
            PB = 5
        ElseIf sender Is M7s Then
            display = Val(Mdsp7.Text)
            PB = 6
        ElseIf sender Is M8s Then
            display = Val(Mdsp8.Text)
            PB = 7
        End If

        ' Remembered so Cal_Click can later treat the current position as this preset.
        PreBut = PB

        ' The direction comes from comparing the target with the current position. For example,
        ' M_curpos 1000 and target 1250 give LeftRight 1, 250 steps and M_newpos 1250. A target at
        ' or beyond Max_pos or Low_pos is skipped without a message.
        If Pre(bnd, PB, 0) > M_curpos Then
            If Pre(bnd, PB, 0) < Max_pos Then
                LeftRight = 1 'Go Left (larger positive #)
                steps = Pre(bnd, PB, 0) - M_curpos
                M_newpos = Pre(bnd, PB, 0)
                Energy = Watts
                SetStepper()
                RunStepper()
            End If
        ElseIf Pre(bnd, PB, 0) < M_curpos Then
            If Pre(bnd, PB, 0) > Low_pos Then
                LeftRight = 0 'Go Right
                steps = M_curpos - Pre(bnd, PB, 0)
                M_newpos = Pre(bnd, PB, 0)
                Energy = Watts
                SetStepper()
                RunStepper()
            End If
        Else
            MsgBox("No action: same frequency")
        End If

    End Sub

    ''' <summary>
    ''' Adds TuneDsp1 steps to the position (LeftRight 1), which this code counts as lowering the
    ''' frequency. The shown frequency is updated as soon as the move starts, not when it finishes.
    ''' </summary>
    Private Sub Tune_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tune_Down.Click

        If Run <> 0 Then

            MsgBox("Oeps! Stepper is running.")

            Exit Sub

        End If

        tempdisplay = display 'keep old display value

        LeftRight = 1
        Energy = Watts

        ' The step count from the box is checked against Max_pos before any move, so a tune step
        ' may land exactly on the limit.
        If M_curpos + Val(TuneDsp1.Text) <= Max_pos Then
            steps = Val(TuneDsp1.Text)
            M_newpos = M_curpos + steps
            SetStepper()
            RunStepper()

            Freq_calc()
            display = display - Freq_dif
            Set_display()
        Else
            MsgBox("Invalid steps: position > Maxpos")
        End If

    End Sub

    ''' <summary>
    ''' Mirrors Tune_Down: it subtracts TuneDsp1 steps (LeftRight 0), raises the shown frequency and
    ''' may land exactly on Low_pos.
    ''' </summary>
    Private Sub Tune_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tune_Up.Click

        If Run <> 0 Then
            MsgBox("Oeps! Stepper is running.")
            Exit Sub
        End If

        tempdisplay = display 'keep old display value

        LeftRight = 0
        Energy = Watts

        If M_curpos - Val(TuneDsp1.Text) >= Low_pos Then
            steps = Val(TuneDsp1.Text)
            M_newpos = M_curpos - steps
            SetStepper()
            RunStepper()

            Freq_calc()
            display = display + Freq_dif
            Set_display()
        Else
            MsgBox("Invalid steps: position passes End")
        End If

    End Sub

    ''' <summary>
    ''' Estimates the frequency change for the current steps by linear interpolation between preset
    ''' 0 and preset 7 of the band. For example, preset 0 at step 2000 and 1.800 MHz with preset 7
    ''' at step 1000 and 2.000 MHz gives 0.2/1000 = 0.0002 MHz per step, so 50 steps give 0.01 MHz.
    ''' </summary>
    Private Sub Freq_calc()

        Low_band_step = Pre(bnd, 0, 0)
        Low_band_freq = Pre(bnd, 0, 1)
        Hi_band_step = Pre(bnd, 7, 0)
        Hi_band_freq = Pre(bnd, 7, 1)

        Delta_step = Low_band_step - Hi_band_step
        Delta_freq = Hi_band_freq - Low_band_freq
        ' The division is in Double, so if presets 0 and 7 share a step position the rate becomes
        ' infinity or NaN instead of raising an error.
        Step_rate = Delta_freq / Delta_step
        Freq_dif = Step_rate * steps

    End Sub

    ''' <summary>
    ''' Runs for any change to a preset box, whether typed or written by Fill_Band. It records which
    ''' preset and value are pending and starts the flashing M1 prompt.
    ''' </summary>
    Private Sub Mdsp1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Mdsp1.TextChanged, Mdsp2.TextChanged, Mdsp3.TextChanged, Mdsp4.TextChanged, Mdsp5.TextChanged, _
    Mdsp6.TextChanged, Mdsp7.TextChanged, Mdsp8.TextChanged

        Dim c As TextBox = sender

        ' Takes the fifth character of the control name, so "Mdsp3" gives 3 - 1 = PreNr 2. This
        ' relies on the names Mdsp1..Mdsp8.
        PreNr = Val(c.Name.Substring(4, 1)) - 1
        tempdisplay = Val(c.Text)

        M1.Visible = False
        Label11.Visible = False
        Flash.Start()

    End Sub

    ''' <summary>
    ''' Alternates M1 between yellow and red and shows Label11 only during the yellow phase, until
    ''' Flash is stopped by Fill_Band or M1_Click.
    ''' </summary>
    Private Sub Flash_Tick() Handles Flash.Tick

        M1.Visible = True

        If M1.BackColor = Color.Yellow Then
            Label11.Visible = False
            M1.BackColor = Color.Red
        Else
            M1.BackColor = Color.Yellow
            Label11.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Stores the pending edit as preset PreNr of the current band. The motor's current position
    ''' becomes its step value and the typed frequency its frequency, and both files are then
    ''' rewritten.
    ''' </summary>
    Private Sub M1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles M1.Click

        Pre(bnd, PreNr, 0) = M_curpos
        Pre(bnd, PreNr, 1) = tempdisplay
        display = tempdisplay
        Set_display()
        M1.Visible = False
        Label11.Visible = False
        Flash.Stop()

        SavePreset()
        SaveConfig()

    End Sub

    ''' <summary>
    ''' Does not move the motor: it declares that the current physical position is the last chosen
    ''' preset by copying that preset's step and frequency into the position and display.
    ''' </summary>
    Private Sub Cal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cal.Click

        M_curpos = Pre(bnd, PreBut, 0)
        ' Writing M_cur raises M_cur_TextChanged, which sets M_curpos again to the same value.
        M_cur.Text = M_curpos
        ' FormatNumber returns a string rounded to three decimals, which is converted back to
        ' Double here.
        display = FormatNumber(Pre(bnd, PreBut, 1), 3)

        Set_display()
        SaveConfig()

    End Sub

#End Region

#Region " Stepper device tasks"

    ''' <summary>
    ''' Sends direction, interval, step mode and power to the board. It runs before every move and
    ''' on each power change, and the PowerLed turns red even when no board is present.
    ''' </summary>
    Private Sub SetStepper()

        PowerLed.BackColor = Color.Red

        If MotorHawkCount > 0 Then

            Dim RtnCode As Integer

            RtnCode = NativeMethods.Motor_SetStepper(BoardNumber, LeftRight, Interval1, FullHalf, Energy)

            ' Any nonzero return code from the board is treated as a failure.
            If CBool(RtnCode) Then
                MsgBox("Controller Call Failed!")
            End If

            Pwr_dsp1.Text = Energy
            Pwr_dsp2.Text = Energy

        End If

    End Sub

    ''' <summary>
    ''' Sets Run before starting so handlers refuse a second move. Progress and the end of the move
    ''' are handled only by MotorRunTimer_Tick.
    ''' </summary>
    Private Sub RunStepper() 'Run stepper

        If MotorHawkCount > 0 Then
            Run = -1
            Status.Text = "Running!"
            Status.ForeColor = Color.Red
            ' steps is unsigned and is passed to an Integer parameter of the native call.
            NativeMethods.Motor_RunSteps(BoardNumber, steps)
            MotorLed.BackColor = Color.Red
            MotorRunTimer.Start() ' ... run the MotorRunTimer routine checking the status...
        End If


    End Sub

    ''' <summary>
    ''' Polls the board and estimates the live position from the target. Moving up (LeftRight 1) to
    ''' 1250 with 100 steps left shows 1150; moving down shows M_newpos plus the remainder.
    ''' </summary>
    Private Sub MotorRunTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorRunTimer.Tick

        Dim RtnCode As Integer = NativeMethods.Motor_GetStepsRemaining(BoardNumber, StepsRemaining)

        If StepsRemaining > 0 Then
            If LeftRight = 1 Then

                M_curpos = M_newpos - StepsRemaining
                Position.Text = M_curpos

            Else

                M_curpos = M_newpos + StepsRemaining
                Position.Text = M_curpos

            End If

        End If

        If MotorLed.BackColor = Color.LightGray Then
            MotorLed.BackColor = Color.Red
        Else
            MotorLed.BackColor = Color.LightGray
        End If

        ' The move counts as finished only when the call succeeds and no steps remain. The tick
        ' then fixes the position at the target, returns to idle power, clears Run and saves the
        ' config so the position survives a restart.
        If RtnCode = 0 And StepsRemaining = 0 Then
            MotorRunTimer.Stop()
            M_curpos = M_newpos
            M_cur.Text = M_curpos
            MotorLed.BackColor = Color.LightGray
            Position.Text = M_curpos
            Energy = idle
            SetStepper()
            Pwr_Auto.Checked = True
            PowerLed.BackColor = Color.LightGray
            Run = 0
            Status.Text = "Ready"
            Status.ForeColor = Color.Chartreuse
            Set_display()

            SaveConfig()

        End If

    End Sub

    ''' <summary>
    ''' Keeps M_curpos equal to the box for both user edits and code writes, so a typed value
    ''' changes where later moves start from.
    ''' </summary>
    Private Sub M_cur_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles M_cur.TextChanged

        M_curpos = Val(M_cur.Text)

    End Sub

#End Region

#Region " Various tasks"

    ''' <summary>
    ''' Appends one line with a US-style timestamp and the current Log text, and creates the file if
    ''' needed.
    ''' </summary>
    Private Sub logit() 'write log file

        My.Computer.FileSystem.WriteAllText(LogFile, (Format(Now, "MM/dd/yyyy h:mm:ss tt")) & " " & Log & vbNewLine, True)

    End Sub

    Private Sub Label30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label30.Click

    End Sub

    Private Sub Calibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calibrate.Click

        MsgBox("Calibrate due to seasonal influences." & vbCrLf & _
                 "Select a prefix, ~ center of the band." & vbCrLf & _
                 "Tune with up & down button for best SWR." & vbCrLf & _
                 "Press Calibrate button." & vbCrLf & _
                 "All prefixes should be in tune again." & vbCrLf & _
                 "And with some luck also on the other bands ;-)." & vbCrLf & _
                 "See User Manual.")

    End Sub

    Private Sub ConfigHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigHelp.Click

        MsgBox("There are 5 configuration files:       " & vbCrLf & _
               "1 maglocon.cfg, for general configuration." & vbCrLf & _
               "4 memory files, 40m.cfg, 60m.cfg, 80m.cfg and 160m.cfg." & vbCrLf & _
               "See User manual.")

    End Sub

    Private Sub Init_Help_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Init_Help.Click

        MsgBox("All settings okay!" & vbCrLf & _
               "Add /auto as argument to the command line." & vbCrLf & _
               "Initialization is performed immediately upon startup." & vbCrLf & _
               "See User Manual.")

    End Sub

    ''' <summary>
    ''' The new interval is only sent to the board on the next SetStepper call.
    ''' </summary>
    Private Sub Interval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Interval.TextChanged

        Interval1 = Val(Interval.Text)

    End Sub

#End Region

#Region " Power tasks"

    ''' <summary>
    ''' These power handlers run on any change of Checked, whether the option is set or cleared, and
    ''' each applies its power level at once through SetStepper.
    ''' </summary>
    Private Sub Pwr_On_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pwr_On.CheckedChanged

        Energy = Watts
        SetStepper()
        PowerLed.BackColor = Color.Red

    End Sub

    ''' <summary>
    ''' Idle power is the level applied between moves and after each finished move.
    ''' </summary>
    Private Sub Pwr_Auto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pwr_Auto.CheckedChanged

        Energy = idle

        SetStepper()
        PowerLed.BackColor = Color.LightGray

    End Sub

    Private Sub Pwr_Off_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pwr_Off.CheckedChanged

        Energy = 0
        SetStepper()
        PowerLed.BackColor = Color.LightGray

    End Sub

    Private Sub Set_display()

        FreqDisplay.Text = FormatNumber(display, 3) & "  MHz"

    End Sub

#End Region

#Region " Close Application"

    ''' <summary>
    ''' Power is set to zero here and again inside progexit before the board is stopped and closed.
    ''' </summary>
    Private Sub Escape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Escape.Click
        Energy = 0
        SetStepper()
        progexit()

    End Sub

    ''' <summary>
    ''' Zero power is applied before the stop and close calls so the motor is left unpowered, and
    ''' the form is closed last.
    ''' </summary>
    Private Sub progexit()
        Energy = 0
        SetStepper()
        NativeMethods.Motor_StopStepper(BoardNumber)
        NativeMethods.Sys_CloseAllDevices()
        Me.Close()
    End Sub

#End Region

#Region " Form functions"

    Private Sub MotorLed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotorLed.Click


    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

#End Region

#Region " Placeholder tasks"

    Private Sub Position_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Position.TextChanged


    End Sub


    Private Sub Actuate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Actuate.Click
    End Sub

    Private Sub Pwr_dsp1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pwr_dsp1.TextChanged

    End Sub

    Private Sub Pwr_dsp2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pwr_dsp2.TextChanged


    End Sub

    Private Sub Preset_select_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preset_select.Enter

    End Sub

    Private Sub FreqDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreqDisplay.Click

    End Sub

    Private Sub picoF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Show mouse position coordinates
        MsgBox(Convert.ToString(New Point(e.X, e.Y)))

    End Sub

    Private Sub Band_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Band.SelectedIndexChanged


    End Sub

    Private Sub DeviceCnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeviceCnt.TextChanged

    End Sub

#End Region

#Region " Native hawk (dll) calls"

    ''' <summary>
    ''' Holds P/Invoke declarations for the board library. Each returns an Integer status; only
    ''' Motor_SetStepper and Motor_GetStepsRemaining have their status checked, and ByRef parameters
    ''' receive values the board reports back.
    ''' </summary>
    Private Class NativeMethods
        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Sys_Initialise", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Sys_Initialise() As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Sys_GetMotorHawkCount", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Sys_GetMotorHawkCount() As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Sys_CloseAllDevices", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Sys_CloseAllDevices() As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_SetType", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_SetType(BoardNumber As Integer, Type As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_RunSteps", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_RunSteps(BoardNumber As Integer, Steps As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_GetType", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_GetType(BoardNumber As Integer, ByRef Type As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_GetStepper", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_GetStepper(BoardNumber As Integer, ByRef Direction As Integer, ByRef Interval As Integer, ByRef StepMode As Integer, ByRef Power As Integer, ByRef Steps As Integer, ByRef RunMode As Integer, ByRef Paused As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_GetStepsRemaining", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_GetStepsRemaining(BoardNumber As Integer, ByRef StepsRemaining As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_SetDigitalOutputs", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_SetDigitalOutputs(BoardNumber As Integer, Outputs As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_GetDigitalOutputs", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_GetDigitalOutputs(BoardNumber As Integer, ByRef Outputs As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_GetDigitalInputs", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_GetDigitalInputs(BoardNumber As Integer, ByRef Inputs As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_SetLimitEnables", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_SetLimitEnables(BoardNumber As Integer, M1Forward As Integer, M1Reverse As Integer, M2Forward As Integer, M2Reverse As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_GetLimitEnables", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_GetLimitEnables(BoardNumber As Integer, ByRef M1Forward As Integer, ByRef M1Reverse As Integer, ByRef M2Forward As Integer, ByRef M2Reverse As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_SetStepper", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_SetStepper(BoardNumber As Integer, Direction As Integer, Interval As Integer, StepMode As Integer, Power As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_PauseStepper", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_PauseStepper(BoardNumber As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_ResumeStepper", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_ResumeStepper(BoardNumber As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_StopStepper", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_StopStepper(BoardNumber As Integer) As Integer
        End Function


        <System.Runtime.InteropServices.DllImport("hawk.dll", EntryPoint:="Motor_SetRunMode", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
        Public Shared Function Motor_SetRunMode(BoardNumber As Integer, RunMode As Integer) As Integer
        End Function

    End Class

#End Region

End Class
