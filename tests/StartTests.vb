''' <summary>
''' Runs the program's entry point for real on an STA thread, with a command line set first through
''' reflection on My.Application's InternalCommandLine. A WinForms timer is started before the entry
''' point, because the entry point blocks until its window closes. The timer fires 300 ms later,
''' checks the first open form, keeps any exception and closes the window, which ends the run. The
''' test thread joins and rethrows the kept fault. With no argument Position stays empty, /auto
''' loads 4700 from the config on tab 0, and /settings opens tab 1 without loading.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Runs the program's own Main, the one the compiler writes for Form1, on a thread of its own
    ''' whose My.Application holds args as its command line, hands the open window to check once it
    ''' is shown, then closes it.
    ''' </summary>
    Private Shared Sub RunMain(args As String(), check As Action(Of Form))
        Dim fault As Exception = Nothing
        Dim run As New Threading.Thread(
            Sub()
                ' The timer's Tick handler runs on this thread's message loop, so it can touch the
                ' form directly.
                Dim shown As New Timer With {.Interval = 300}
                AddHandler shown.Tick,
                    Sub()
                        shown.Stop()
                        Try
                            check(Application.OpenForms(0))
                        Catch ex As Exception
                            fault = ex
                        End Try
                        Application.OpenForms(0).Close()
                    End Sub
                Try
                    shown.Start()
                    Dim program = GetType(WindowsApplication1.Form1).Assembly
                    ' This write must come before Invoke, since the program reads its command line
                    ' as it starts.
                    Dim myApplication = program.GetType("WindowsApplication1.My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
                    myApplication.GetType().GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(myApplication, New ObjectModel.ReadOnlyCollection(Of String)(args))
                    program.EntryPoint.Invoke(Nothing, Nothing)
                Catch ex As Exception
                    fault = ex
                End Try
            End Sub)
        run.SetApartmentState(Threading.ApartmentState.STA)
        run.Start()
        run.Join()
        If fault IsNot Nothing Then Throw fault
    End Sub

    <Fact>
    Public Sub Start_ShowsBothTabsAndTheFourBandsInOrder()
        RunMain({},
            Sub(form)
                Dim tabs = CType(Find(form, "TabControl1"), TabControl)
                Assert.Equal({"TabPage1", "TabPage2"}, tabs.TabPages.Cast(Of TabPage).Select(Function(p) p.Name))
                Assert.Equal({"160m", "80m", "60m", "40m"}, CType(Find(form, "Band"), ComboBox).Items.Cast(Of String))
                Assert.Equal("", Shown(form, "Position"))
            End Sub)
    End Sub

    <Theory>
    <InlineData("/auto", 0, "4700")>
    <InlineData("/settings", 1, "")>
    Public Sub Start_AutoInitialisesOnTheTuningTab_OtherArgumentsOpenTheSettingsTab(argument As String, tab As Integer, position As String)
        ' Folder writes the data files and makes their folder current, so /auto has a config to
        ' read 4700 from.
        Folder()
        RunMain({argument},
            Sub(form)
                Assert.Equal(tab, CType(Find(form, "TabControl1"), TabControl).SelectedIndex)
                Assert.Equal(position, Shown(form, "Position"))
            End Sub)
    End Sub

End Class
