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
                shown.Start()
                Dim program = GetType(WindowsApplication1.Form1).Assembly
                Dim myApplication = program.GetType("WindowsApplication1.My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
                myApplication.GetType().GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(myApplication, New ObjectModel.ReadOnlyCollection(Of String)(args))
                program.EntryPoint.Invoke(Nothing, Nothing)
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
                Dim tabs = CType(form.Controls.Find("TabControl1", True)(0), TabControl)
                Assert.Equal({"TabPage1", "TabPage2"}, tabs.TabPages.Cast(Of TabPage).Select(Function(p) p.Name))
                Dim band = CType(form.Controls.Find("Band", True)(0), ComboBox)
                Assert.Equal({"160m", "80m", "60m", "40m"}, band.Items.Cast(Of String))
            End Sub)
    End Sub

End Class
