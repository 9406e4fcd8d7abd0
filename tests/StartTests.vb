<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Both tests open the real main window and share Application.OpenForms and the saved settings, so
''' the assembly attribute above runs them one at a time.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowStartsWithDatabaseScreen1AndVersion()
        Using form As Form = MainWindow.Open()
            Assert.True(File.Exists(MainWindow.Database))
            Assert.Equal({"Screen1"}, Texts(NewScreens(form).Nodes))
            Assert.Equal(4, DirectCast(Part(form, "ImageList1"), ImageList).Images.Count)
            Assert.Equal("(V Developing Alpha)", Part(form, "LBL_software_version").Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpButtonShowsHelpWithVersionAndItsBoxSetsShowHelp()
        Using form As Form = MainWindow.Open()
            ' show_help is 1 at first, so the Load has shown help; the user closes it.
            Application.OpenForms("FRM_help").Close()
            ' The click handler is called directly with a Nothing sender, so it must not depend on
            ' which control raised it.
            CallProc(form, "BTN_help_Click", Nothing, EventArgs.Empty)
            Dim help As Form = Application.OpenForms("FRM_help")
            Assert.True(help.Visible)
            Assert.Equal("(V Developing Alpha)", help.Controls("LBL_software_version").Text)

            ' Settings are read through reflection because the application's My namespace is not
            ' visible from the test assembly; the late-bound Object lets show_help be read by
            ' name.
            Dim settings As Object = GetType(AI_Project_Constructor.FRM_help).Assembly.GetType("AI_Project_Constructor.My.MySettings").GetProperty("Default").GetValue(Nothing)
            DirectCast(help.Controls("CHK_show_help"), CheckBox).Checked = False
            ' Unchecking is expected to write 0 at once, before the help form closes.
            Assert.Equal(0, settings.show_help)
            DirectCast(help.Controls("CHK_show_help"), CheckBox).Checked = True
            Assert.Equal(1, settings.show_help)
        End Using
    End Sub
End Class
