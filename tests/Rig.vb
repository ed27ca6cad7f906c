''' <summary>
''' Drives Form1 as a user would: its data files in a folder of the test's own, the real form and
''' its controls, and the board's stand-in from stubs/.
''' </summary>
Friend Module Rig

    ''' <summary>
    ''' MagLoCon.cfg as SaveConfig writes it: at position 4700, 3.629 MHz, on 80m, moving 1 ms a step;
    ''' extra lines go before the Hi_pos line.
    ''' </summary>
    Function Config(Optional low As Integer = 500, Optional high As Integer = 9500, Optional position As Integer = 4700, Optional extra As String = "") As String
        Return String.Join(vbCrLf, "M_curpos :" & position & ": 3.629 ;", "Band :1 ;", extra & "Hi_pos :" & high & " ;",
            "Low_pos :" & low & " ;", "Interval1 :1 ;", "Pwr_run :80 ;", "Pwr_idle :20 ;", "Tune_steps:10 ;", "", "")
    End Function

    ''' <summary>
    ''' A band's preset file as SavePreset writes it, a point before each fraction. Preset n lies 100
    ''' steps below preset 0 per n and 0.01 MHz above it: 80m runs from 5000 and 3.5 MHz to 4300 and
    ''' 3.57 MHz.
    ''' </summary>
    Function Presets(band As Integer) As String
        Dim row = ""
        For n = 0 To 7
            row &= ({9000, 5000, 3100, 1800}(band) - 100 * n) & ":" & (({1810, 3500, 5352, 7000}(band) + 10 * n) / 1000).ToString(Globalization.CultureInfo.InvariantCulture) & ":"
        Next
        Return row
    End Function

    ''' <summary>Writes the data files into a new folder and makes it the folder the program starts in.</summary>
    Sub Folder(Optional configuration As String = Nothing)
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "MagLoCon.cfg"), If(configuration, Config()))
        For band = 0 To 3
            File.WriteAllText(Path.Combine(folder, "Pre" & {160, 80, 60, 40}(band) & ".cfg"), Presets(band))
        Next
        Directory.SetCurrentDirectory(folder)
    End Sub

    ''' <summary>Starts in a new folder with the data files and shows a new Form1.</summary>
    Function Open(Optional configuration As String = Nothing) As Form
        Folder(configuration)
        Dim form As New WindowsApplication1.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Function Find(form As Form, name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    Function Shown(form As Form, name As String) As String
        Return Find(form, name).Text
    End Function

    ''' <summary>Clicks a button or label, on whichever tab it stands.</summary>
    Sub Click(form As Form, name As String)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(form, name), {EventArgs.Empty})
    End Sub

    ''' <summary>Pumps the message loop until done says so, at most the given seconds.</summary>
    Sub PumpUntil(done As Func(Of Boolean), seconds As Integer)
        Dim limit = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Pumps the message loop until the status says Ready again, at most 10 s.</summary>
    Sub WaitReady(form As Form)
        PumpUntil(Function() Shown(form, "Status") = "Ready", 10)
    End Sub

    ''' <summary>Runs act with the named culture's number format on this thread, then puts the old one back.</summary>
    Sub InCulture(name As String, act As Action)
        Dim before = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
        Try
            act()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    Function SavedConfig() As String()
        Return File.ReadAllLines("MagLoCon.cfg")
    End Function

    ''' <summary>
    ''' Runs act while a WinForms Timer, started first, closes each message box that shows inside it;
    ''' returns their texts.
    ''' </summary>
    Function Messages(act As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm").ToList()
                    seen.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                    box.Close()
                Next
            End Sub
        closer.Start()
        act()
        closer.Stop()
        Return seen
    End Function

End Module
