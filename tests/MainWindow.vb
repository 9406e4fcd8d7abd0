Imports System.Reflection

' Drives the program's main window in the test's own process, as the program makes and joins it.
' The README's test command points HOME at a temporary folder, and every window starts from an
' empty "AI merge projects" folder there.
Public Module MainWindow
    Public ReadOnly AppDirectory As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "AI merge projects")
    Public ReadOnly Database As String = Path.Combine(AppDirectory, "assets", "AI_Source_databasev2")
    Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' The main window made by the program's own start (MyApplication.OnCreateMainForm), and loaded.
    Public Function Open() As Form
        If Directory.Exists(AppDirectory) Then Directory.Delete(AppDirectory, True)
        Dim app As Object = Activator.CreateInstance(GetType(AI_Project_Constructor.FRM_AI_merger).Assembly.GetType("AI_Project_Constructor.My.MyApplication"), True)
        app.GetType().GetMethod("OnCreateMainForm", Members).Invoke(app, Nothing)
        Dim form As Form = app.GetType().GetProperty("MainForm", Members).GetValue(app)
        form.Show()
        Return form
    End Function

    ' A control, menu item or field of the form, private ones included.
    Public Function Part(ByVal form As Object, ByVal name As String) As Object
        Dim prop As PropertyInfo = form.GetType().GetProperty(name, Members)
        If prop IsNot Nothing Then Return prop.GetValue(form)
        Return form.GetType().GetField(name, Members).GetValue(form)
    End Function

    ' Calls one of the form's own procedures or handlers.
    Public Function CallProc(ByVal form As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return form.GetType().GetMethod(name, Members).Invoke(form, args)
    End Function

    Public Function NewScreens(ByVal form As Form) As TreeView
        Return Part(form, "TREEVIEW_NEW_project_screens")
    End Function

    Public Function Imported(ByVal form As Form) As TreeView
        Return Part(form, "TREEVIEW_imported_projects")
    End Function

    Public Function Texts(ByVal nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    ' Answers every message box that the program shows while action runs, and returns their texts.
    Public Function MessageBoxes(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                           shown.Add(box.GetType().GetField("msgbox_text", Members).GetValue(box))
                                           box.DialogResult = answer
                                       Next
                                   End Sub
            timer.Start()
            action()
            Application.DoEvents()
        End Using
        Return shown
    End Function

    ' The rows that the program recorded for a project's components, in the order they were added.
    Public Function Components(ByVal project As String) As String()
        Dim rows As New List(Of String)
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Database)
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand("SELECT Uuid, block_id, Component_Name, Component_Type, bky_variable_name FROM TBL_screen_components WHERE source_name = @source_name ORDER BY new_id", connection)
                command.Parameters.AddWithValue("@source_name", project)
                Using reader As Mono.Data.Sqlite.SqliteDataReader = command.ExecuteReader()
                    While reader.Read()
                        rows.Add(String.Join("|", Enumerable.Range(0, 5).Select(Function(i) reader(i).ToString())))
                    End While
                End Using
            End Using
        End Using
        Return rows.ToArray()
    End Function

    ' How many rows of a table of the program's database belong to a project.
    Public Function RowCount(ByVal table As String, ByVal project As String) As Long
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Database)
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand("SELECT COUNT(*) FROM " & table & " WHERE source_name = @source_name", connection)
                command.Parameters.AddWithValue("@source_name", project)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ' Mono's DoDragDrop waits for a real mouse, so the test records the source tree as ItemDrag
    ' does, then raises DragOver on the target node and DragDrop, as the drag loop would.
    Public Sub Drag(ByVal form As Form, ByVal node As TreeNode, ByVal target As TreeNode)
        form.GetType().GetField("msource_treeview", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(form, node.TreeView.Name)
        Dim point As Drawing.Point = target.TreeView.PointToScreen(New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + 2))
        Dim args As New DragEventArgs(New DataObject(node), 0, point.X, point.Y, DragDropEffects.Link, DragDropEffects.Link)
        CallProc(form, "TREEVIEW_DragOver", target.TreeView, args)
        CallProc(form, "TREEVIEW_DragDrop", target.TreeView, args)
    End Sub

    Public ReadOnly ExplorerFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ' Imports ProjA and ProjB, takes ProjA as the template, drags ProjB's Screen1 onto Screen1,
    ' makes Screen1 portrait and pink, names the project Merged and builds it. Returns the zip's
    ' files. An explorer.exe on PATH records the file that the build asks it to select.
    Public Function BuildMerged(ByVal form As Form) As Dictionary(Of String, String)
        Directory.CreateDirectory(ExplorerFolder)
        File.Delete(Path.Combine(ExplorerFolder, "selected"))
        File.WriteAllText(Path.Combine(ExplorerFolder, "explorer.exe"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$*"" | sed 's|^/select,||; s|\\|/|g' > """ & Path.Combine(ExplorerFolder, "selected") & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(ExplorerFolder, "explorer.exe") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", ExplorerFolder & ":" & Environment.GetEnvironmentVariable("PATH"))

        SourceZips.Import(form, SourceZips.Make("ProjB"))
        SourceZips.ImportAsTemplate(form, "ProjA")
        Dim screens As TreeView = NewScreens(form)
        Drag(form, Imported(form).Nodes("ProjB").Nodes(0), screens.Nodes(0))
        screens.SelectedNode = screens.Nodes(0)
        Part(form, "BTN_screen_orientation_portrait").PerformClick()
        Part(form, "BTN_screen_background_colour13").PerformClick()
        Part(form, "TEXTBOX_project_name").Text = "Merged"
        Part(form, "BTN_build_project").PerformClick()
        For i As Integer = 1 To 50
            If File.Exists(Path.Combine(ExplorerFolder, "selected")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return MergedZipFiles()
    End Function

    ' The files of the built Merged.zip, by their names in it.
    Public Function MergedZipFiles() As Dictionary(Of String, String)
        Dim files As New Dictionary(Of String, String)
        Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Path.Combine(AppDirectory, "Merged.zip"))
            For Each entry As Ionic.Zip.ZipEntry In zip.Where(Function(z) Not z.IsDirectory)
                Using reader As New StreamReader(entry.OpenReader())
                    files(entry.FileName) = reader.ReadToEnd()
                End Using
            Next
        End Using
        Return files
    End Function
End Module

Public Module SourceZips
    ' Zips tests/data/<project> as App Inventor does, into <project>.zip in a new temporary folder.
    Public Function Make(ByVal project As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim zipName As String = Path.Combine(folder, project & ".zip")
        Using zip As New Ionic.Zip.ZipFile()
            zip.AddDirectory(Path.Combine(AppContext.BaseDirectory, "data", project))
            zip.Save(zipName)
        End Using
        Return zipName
    End Function

    ' Imports a source zip through the file dialog's FileOk handler, as the import button's dialog does.
    Public Sub Import(ByVal form As Object, ByVal zipName As String)
        Dim dialog As OpenFileDialog = Part(form, "OpenFileDialog1")
        dialog.FileName = zipName
        CallProc(form, "OpenFileDialog1_FileOk", dialog, New System.ComponentModel.CancelEventArgs())
    End Sub

    ' Imports a project and uses it as the new project's template, with the template button.
    Public Sub ImportAsTemplate(ByVal form As Form, ByVal project As String)
        Import(form, Make(project))
        Imported(form).SelectedNode = Imported(form).Nodes(project)
        Part(form, "BTN_use_source_as_project_template").PerformClick()
    End Sub
End Module
