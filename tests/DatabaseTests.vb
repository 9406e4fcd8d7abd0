''' <summary>
''' Drives a freshly opened main window through reflection, calling its database procedures
''' directly. Each test adds rows with PROC_TBL_screen_code_Add_record or
''' PROC_TBL_screen_components_Add_record. It then checks either the imported-projects tree after a
''' refresh or, through RowCount, the SQLite file.
''' </summary>
Public Class DatabaseTests
    <Fact>
    Public Sub AddedScreenCodeIsListedUnderItsProjectWithWhatItHolds()
        Using form As Form = MainWindow.Open()
            CallProc(form, "PROC_TBL_screen_code_Add_record", "ProjX", "Screen1", "<Block/>", "", "{}", "<block/>")
            CallProc(form, "PROC_TBL_screen_code_Add_record", "ProjX", "Screen2", "", "", "{}", "<block/>")
            CallProc(form, "PROC_TBL_screen_code_Add_record", "ProjX", "Screen3", "", "", "{}", "")
            CallProc(form, "PROC_refresh_TREEVIEW_imported_projects")
            Dim project As TreeNode = Imported(form).Nodes("ProjX")
            ' A non-empty third argument adds BLK to the label and a non-empty sixth adds BKY.
            ' Screen3, with both empty, keeps only its name and a trailing space.
            Assert.Equal({"Screen1 (Contains: BLK + BKY)", "Screen2 (Contains: BKY)", "Screen3 "}, Texts(project.Nodes))
            Assert.Equal("Screen2", project.Nodes(1).Tag)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRecordsRemovesOnlyThatProjectsRows()
        Using form As Form = MainWindow.Open()
            For Each project As String In {"ProjX", "ProjY"}
                CallProc(form, "PROC_TBL_screen_code_Add_record", project, "Screen1", "", "", "", "")
                CallProc(form, "PROC_TBL_screen_components_Add_record", project, "Screen1", 7, 12, "Button1", "Button", 0)
            Next
            CallProc(form, "PROC_delete_records", "ProjX")
            ' COUNT(*) comes back as a Long, so the expected values are written 0L and 1L. Both of
            ' ProjY's rows must survive the ProjX delete.
            Assert.Equal({0L, 0L, 1L, 1L}, {RowCount("TBL_screen_code", "ProjX"), RowCount("TBL_screen_components", "ProjX"), RowCount("TBL_screen_code", "ProjY"), RowCount("TBL_screen_components", "ProjY")})
        End Using
    End Sub
End Class
