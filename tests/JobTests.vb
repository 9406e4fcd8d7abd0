''' <summary>
''' Exercises whole user actions on the main window. Zipped sample projects are imported through the
''' file dialog's FileOk handler, and toolbar buttons are pressed with PerformClick. Results are
''' read from the imported-projects tree, the new project's screen tree, the database and the built
''' zip. Each test starts from MainWindow.Open, which deletes the program's folder first, so no test
''' sees another's imports. Message boxes are answered by MessageBoxes, because a box shown outside
''' it would block the test.
''' </summary>
Public Class JobTests
    <Fact>
    Public Sub ImportReadsScreensKeepsAssetsAndReplacesAnEarlierImport()
        Using form As Form = MainWindow.Open()
            Dim zipName As String = SourceZips.Make("ProjA")
            SourceZips.Import(form, zipName)
            ' The same zip is imported twice, so the one node and the two rows checked below show
            ' that the second import replaced the first rather than adding to it.
            SourceZips.Import(form, zipName)
            Assert.Equal({"ProjA"}, Texts(Imported(form).Nodes))
            Assert.Equal({"Screen1 (Contains: BLK + BKY)", "Screen2 "}, Texts(Imported(form).Nodes(0).Nodes))
            Assert.Equal(2, RowCount("TBL_screen_code", "ProjA"))
            Assert.True(File.Exists(Path.Combine(AppDirectory, "assets", "ProjA", "a.txt")))
            ' The sample's assets end up under assets/ProjA, and no extracted ProjA folder is left
            ' at the top of the program's folder.
            Assert.False(Directory.Exists(Path.Combine(AppDirectory, "ProjA")))
            Assert.InRange(DirectCast(Application.OpenForms("FRM_progress").Controls("ProgressBar1"), ProgressBar).Value, 11, 110)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteImportRemovesItsRowsAndNode()
        Using form As Form = MainWindow.Open()
            SourceZips.Import(form, SourceZips.Make("ProjA"))
            SourceZips.Import(form, SourceZips.Make("ProjB"))
            Imported(form).SelectedNode = Imported(form).Nodes("ProjA")
            Part(form, "BTN_delete_import_node").PerformClick()
            Assert.Equal({"ProjB"}, Texts(Imported(form).Nodes))
            ' ProjA's component rows are gone while ProjB's one screen row remains.
            Assert.Equal({0L, 1L}, {RowCount("TBL_screen_components", "ProjA"), RowCount("TBL_screen_code", "ProjB")})
        End Using
    End Sub

    <Fact>
    Public Sub TemplateTakesNameAndOneScreenPerImportedScreen()
        Using form As Form = MainWindow.Open()
            SourceZips.ImportAsTemplate(form, "ProjA")
            Assert.Equal("ProjA", Part(form, "TEXTBOX_project_name").Text)
            Assert.Equal({"Screen1", "Screen2"}, Texts(NewScreens(form).Nodes))
            ' Each screen made from the template has one source node, whose Tag joins the project
            ' and the screen with a comma.
            Assert.Equal("1", NewScreens(form).Nodes(0).Name)
            Assert.Equal({"ProjA,Screen1", "ProjA,Screen2"}, NewScreens(form).Nodes.Cast(Of TreeNode).Select(Function(n) n.Nodes(0).Tag).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub NewProjectStartsAtScreen1AndAddedScreensAreNumbered()
        Using form As Form = MainWindow.Open()
            Part(form, "BTN_add_new_screen").PerformClick()
            Part(form, "BTN_add_new_screen").PerformClick()
            Assert.Equal({"Screen1", "Screen2", "Screen3"}, Texts(NewScreens(form).Nodes))
            ' A new project goes back to Screen1 alone, so the next added screen is numbered 2
            ' again.
            Part(form, "BTN_new_project").PerformClick()
            Part(form, "BTN_add_new_screen").PerformClick()
            Assert.Equal({"Screen1", "Screen2"}, Texts(NewScreens(form).Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesScreensAndSourcesButNotScreen1()
        Using form As Form = MainWindow.Open()
            SourceZips.ImportAsTemplate(form, "ProjA")
            ' The first source node of the first screen is selected before the delete button is
            ' pressed twice.
            NewScreens(form).SelectedNode = NewScreens(form).Nodes(0).Nodes(0)
            Part(form, "BTN_delete_project_node").PerformClick()
            Part(form, "BTN_delete_project_node").PerformClick()
            ' The two clicks leave Screen1 with no sources. Screen1 itself is never removed, and
            ' both the delete button and the name box end up disabled.
            Assert.Equal({"Screen1"}, Texts(NewScreens(form).Nodes))
            Assert.Empty(NewScreens(form).Nodes(0).Nodes)
            Assert.False(Part(form, "BTN_delete_project_node").Enabled)
            Assert.False(Part(form, "TEXTBOX_screen_name").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NamesAreAppliedWithTheirPrefixes()
        Using form As Form = MainWindow.Open()
            Part(form, "BTN_add_new_screen").PerformClick()
            Dim screenName As ToolStripTextBox = Part(form, "TEXTBOX_screen_name")
            Assert.InRange(screenName.TextBox.Width, 20, 200)
            screenName.TextBox.Focus()
            screenName.Text = "9lives"
            ' ChrW(Keys.Return) is the Enter character, which makes the KeyPress handler apply the
            ' name. A name starting with a digit gets the SCN_ prefix and a message.
            Dim shown As List(Of String) = MessageBoxes(DialogResult.OK, Sub() CallProc(form, "Screenname_projectname_TEXTBOX_KeyPress", screenName, New KeyPressEventArgs(ChrW(Keys.Return))))
            Assert.Equal("SCN_9lives", NewScreens(form).Nodes(1).Text)

            Dim projectName As ToolStripTextBox = Part(form, "TEXTBOX_project_name")
            projectName.Text = ""
            ' This call is not wrapped in MessageBoxes, so an emptied project name must fall back
            ' to New_project without showing a box.
            CallProc(form, "TEXTBOX_project_name_LostFocus", projectName, EventArgs.Empty)
            Assert.Equal("New_project", projectName.Text)
            projectName.Text = "9 app!"
            shown.AddRange(MessageBoxes(DialogResult.OK, Sub() CallProc(form, "TEXTBOX_project_name_LostFocus", projectName, EventArgs.Empty)))
            Assert.Equal("AI_9app", projectName.Text)
            ' Exactly one message comes from the screen prefix and one from the project prefix.
            ' The "9 app!" name loses its space and "!" and gains AI_.
            Assert.Equal(2, shown.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DragCopiesAnImportedScreenAndMovesASourceNode()
        Using form As Form = MainWindow.Open()
            SourceZips.Import(form, SourceZips.Make("ProjB"))
            Part(form, "BTN_add_new_screen").PerformClick()
            Dim screens As TreeView = NewScreens(form)
            ' Dropping an imported screen onto a new screen adds a copy labelled with its project
            ' and contents, while the imported tree keeps its node.
            Drag(form, Imported(form).Nodes("ProjB").Nodes(0), screens.Nodes(0))
            Assert.Equal({"From - (ProjB) Screen1 (Contains: BKY)"}, Texts(screens.Nodes(0).Nodes))
            Assert.Equal("ProjB,Screen1", screens.Nodes(0).Nodes(0).Tag)

            ' A source node dragged between new screens is moved, so it leaves Screen1 and appears
            ' under Screen2 with the same Tag.
            Drag(form, screens.Nodes(0).Nodes(0), screens.Nodes(1))
            Assert.Empty(screens.Nodes(0).Nodes)
            Assert.Equal("ProjB,Screen1", screens.Nodes(1).Nodes(0).Tag)
        End Using
    End Sub

    <Fact>
    Public Sub OrientationAndColourGoOnTheScreenOfASelectedSource()
        Using form As Form = MainWindow.Open()
            SourceZips.ImportAsTemplate(form, "ProjA")
            NewScreens(form).SelectedNode = NewScreens(form).Nodes(1).Nodes(0)
            Part(form, "BTN_screen_orientation_landscape").PerformClick()
            Part(form, "BTN_screen_background_colour7").PerformClick()
            ' With only a source node selected, orientation and colour land on its parent screen
            ' node; landscape sets both image indexes to 2.
            Assert.Equal({2, 2}, {NewScreens(form).Nodes(1).ImageIndex, NewScreens(form).Nodes(1).SelectedImageIndex})
            Assert.Equal("&HFF0000FF", NewScreens(form).Nodes(1).Tag)
        End Using
    End Sub

    <Fact>
    Public Sub BuildWritesTheProjectZipAndShowsIt()
        Using form As Form = MainWindow.Open()
            Dim zip As Dictionary(Of String, String) = BuildMerged(form)
            ' Sorting the names ordinally makes the expected order fixed. The zip holds both
            ' projects' assets, three files per screen and the properties file.
            Assert.Equal({"assets/a.txt", "assets/b.txt", "src/Screen1.bky", "src/Screen1.blk", "src/Screen1.scm", "src/Screen2.bky", "src/Screen2.blk", "src/Screen2.scm", "youngandroidproject/project.properties"}, zip.Keys.OrderBy(Function(k) k, StringComparer.Ordinal).ToArray())
            Assert.StartsWith("main = appinventor.Merged.Screen1" & vbCrLf & "Name = Merged", zip("youngandroidproject/project.properties"))
            ' These are the pink and portrait settings that BuildMerged applied to Screen1.
            Assert.Contains("""BackgroundColor"":""&HFFFFAFAF"",""ScreenOrientation"":""portrait"",", zip("src/Screen1.scm"))
            ' The fake explorer wrote the path the build asked it to select, with backslashes
            ' turned to slashes.
            Assert.Equal(Path.Combine(AppDirectory, "Merged.zip"), File.ReadAllText(Path.Combine(ExplorerFolder, "selected")).Trim())

            ' ProjB's import is deleted: its screen adds no component and no copy of ProjA's blocks.
            Imported(form).SelectedNode = Imported(form).Nodes("ProjB")
            Part(form, "BTN_delete_import_node").PerformClick()
            Part(form, "BTN_build_project").PerformClick()
            zip = MergedZipFiles()
            Assert.Contains("""Text"":""Hi""}]}}", zip("src/Screen1.scm"))
            ' After ProjB is gone, NC1_Button1 appears exactly once in Screen1's blocks.
            Assert.Single(Text.RegularExpressions.Regex.Matches(zip("src/Screen1.bky"), "instance_name=""NC1_Button1"""))
        End Using
    End Sub

    <Fact>
    Public Sub PinkSetsTheSelectedScreensColour()
        Using form As Form = MainWindow.Open()
            Part(form, "BTN_screen_background_colour13").PerformClick()
            ' No node is picked by the test, so the button acts on Screen1; the colour string and
            ' Color.Pink are set together.
            Assert.Equal("&HFFFFAFAF", NewScreens(form).Nodes(0).Tag)
            Assert.Equal(Drawing.Color.Pink, NewScreens(form).Nodes(0).BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub ScreenNameIsAppliedWhenTheTickIsClicked()
        Using form As Form = MainWindow.Open()
            Part(form, "BTN_add_new_screen").PerformClick()
            Dim screenName As ToolStripTextBox = Part(form, "TEXTBOX_screen_name")
            screenName.TextBox.Focus()
            screenName.Text = "Home"
            ' A click on the tick gives its tool strip the focus, as Mono does under X.
            Part(form, "ToolStrip2").Focus()
            ' DoEvents lets the focus change reach the name box's lost-focus handling before the
            ' label is checked.
            Application.DoEvents()
            Assert.Equal("Home", NewScreens(form).Nodes(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub NoToOverwriteKeepsTheProgramsFolder()
        Using form As Form = MainWindow.Open()
            Dim zipName As String = SourceZips.Make("ProjA")
            SourceZips.Import(form, zipName)
            ' A ProjA.zip already in the program's folder makes the next import ask whether to
            ' overwrite it.
            File.Copy(zipName, Path.Combine(AppDirectory, "ProjA.zip"))
            Dim shown As List(Of String) = MessageBoxes(DialogResult.No, Sub() SourceZips.Import(form, zipName))
            Assert.Equal({"ProjA.zip already exist. Would you like to overwrite the file?"}, shown)
            ' Answering No must leave the database, the imported assets and the ProjA node in
            ' place.
            Assert.True(File.Exists(MainWindow.Database))
            Assert.True(File.Exists(Path.Combine(AppDirectory, "assets", "ProjA", "a.txt")))
            Assert.Equal({"ProjA"}, Texts(Imported(form).Nodes))
        End Using
    End Sub
End Class
