Imports System.Text.RegularExpressions

''' <summary>
''' Calls the form's file-reading, zip and writing procedures directly on the ProjA sample files. It
''' reads back what they record through Components, whose rows are Uuid, block_id, Component_Name,
''' Component_Type and bky_variable_name joined by bars.
''' </summary>
Public Class RuleTests
    Private Shared ReadOnly screenFolder As String = Path.Combine(AppContext.BaseDirectory, "data", "ProjA", "src", "appinventor", "ai_tester", "ProjA")

    <Fact>
    Public Sub ScmReadingReturnsTheComponentListAndRecordsEachUuid()
        Using form As Form = MainWindow.Open()
            Dim list As String = CallProc(form, "PROC_read_scm_file", Path.Combine(screenFolder, "Screen1.scm"), "RuleX", "Screen1")
            Assert.Equal("{""$Name"":""Button1"",""$Type"":""Button"",""$Version"":""5"",""Uuid"":""-101"",""Text"":""Go""},{""$Name"":""Label1"",""$Type"":""Label"",""$Version"":""2"",""Uuid"":""202"",""Text"":""Hi""}", list)
            ' Screen1 itself is recorded as a Form with Uuid 0, ahead of its components. The
            ' negative Uuid is kept as written.
            Assert.Equal({"0|0|Screen1|Form|0", "-101|0|Button1|Button|0", "202|0|Label1|Label|0"}, Components("RuleX"))
            ' A file that is not a screen's scm gives an empty list. RuleY keeps its rows apart
            ' from RuleX's.
            Assert.Equal("", CStr(CallProc(form, "PROC_read_scm_file", Path.Combine(screenFolder, "Screen1.bky"), "RuleY", "Screen1")))
        End Using
    End Sub

    <Fact>
    Public Sub BlkReadingResetsLocationsDropsCollapsedAndRecordsLabels()
        Using form As Form = MainWindow.Open()
            Dim read As Object() = CallProc(form, "PROC_read_blk_file", Path.Combine(screenFolder, "Screen1.blk"), "RuleX", "Screen1")
            ' The procedure returns an array whose second item is the rewritten blocks and whose
            ' third is the component map.
            Dim blocks As String = read(1), map As String = read(2)
            ' All three block locations are moved to 10,10.
            Assert.Equal(3, Regex.Matches(blocks, "<Location><X>10</X><Y>10</Y></Location>").Count)
            Assert.DoesNotContain("Collapsed", blocks)
            Assert.StartsWith("<Block id=""1"" genus-name=""Button-Click"" >", blocks)
            Assert.Equal({"-101", "202"}, Regex.Matches(map, "uuid=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray())
            ' Each block gets a row with Uuid 0, its block id, its label as the name and its genus
            ' as the type.
            Assert.Equal({"0|1|Button1.Click|Button-Click|0", "0|12|Label1.Text|Label-setproperty-Text|0", "0|15|Button1.Enabled|Button-setproperty-Enabled|0"}, Components("RuleX"))
        End Using
    End Sub

    <Fact>
    Public Sub BkyReadingResetsTopBlocksRecordsGlobalNamesAndDropsTheWrapper()
        Using form As Form = MainWindow.Open()
            Dim bky As String = CallProc(form, "PROC_read_bky_file", Path.Combine(screenFolder, "Screen1.bky"), "RuleX", "Screen1")
            Assert.Contains("<block type=""component_event"" x=""10"" y=""10"">", bky)
            Assert.Contains("<block type=""global_declaration"" inline=""false"" x=""10"" y=""10"">", bky)
            Assert.DoesNotContain("xml>", bky)
            ' The global variable count is recorded with an empty type and 1 in bky_variable_name.
            Assert.Equal({"0|0|count||1"}, Components("RuleX"))
        End Using
    End Sub

    <Fact>
    Public Sub ExtractSkipsAnEntryThatWouldLandOutsideTheTarget()
        Using form As Form = MainWindow.Open()
            Dim zipName As String = Path.Combine(AppDirectory, "evil.zip")
            Using zip As New Ionic.Zip.ZipFile()
                zip.AddEntry("inside.txt", "in")
                ' AddEntry returns the entry, so its stored name can be changed to one that climbs
                ' out of the target folder.
                zip.AddEntry("x.txt", "out").FileName = "../outside.txt"
                zip.Save(zipName)
            End Using
            CallProc(form, "PROC_extract_zip", zipName, Path.Combine(AppDirectory, "target"))
            Assert.True(File.Exists(Path.Combine(AppDirectory, "target", "inside.txt")))
            ' The target's parent is the program's folder, so outside.txt there would mean the
            ' climbing entry was written.
            Assert.False(File.Exists(Path.Combine(AppDirectory, "outside.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub MergeRenamesAndRenumbersAlike()
        Using form As Form = MainWindow.Open()
            Dim zip As Dictionary(Of String, String) = BuildMerged(form)
            ' Screen2 has one source: its names keep no prefix.
            Assert.Contains("""$Name"":""Image1""", zip("src/Screen2.scm"))

            Dim scm As String = zip("src/Screen1.scm"), blk As String = zip("src/Screen1.blk"), bky As String = zip("src/Screen1.bky")
            ' The renumbered Uuid of the first source's Button1 is taken from the scm so it can be
            ' matched in the blk.
            Dim uuid As String = Regex.Match(scm, """\$Name"":""NC1_Button1"",""\$Type"":""Button"",""\$Version"":""5"",""Uuid"":""(\d+)""").Groups(1).Value
            Assert.Contains("uuid=""" & uuid & """ component-id=""NC1_Button1""", blk)
            Assert.Contains("""$Name"":""NC2_Button1""", scm)

            ' The test takes block ids of eight or more digits as the renumbered ones and expects
            ' three of them.
            Dim ids As String() = Regex.Matches(blk, "<Block id=""(\d{8,})""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray()
            Assert.Equal(3, ids.Length)
            Assert.Contains("con-block-id=""" & ids(1) & """", blk)
            ' Connection and before/after references must point at the renumbered ids, so the
            ' blocks stay linked to each other.
            Assert.Contains("<BeforeBlockId>" & ids(0) & "</BeforeBlockId>" & vbCrLf & "<AfterBlockId>" & ids(2) & "</AfterBlockId>", blk)
            Assert.Contains("<BeforeBlockId>" & ids(1) & "</BeforeBlockId>", blk)
            Assert.Contains("<Label>NC1_Button1.Click</Label>", blk)

            Assert.Contains("instance_name=""NC1_Button1""", bky)
            ' Global variable names get the same source prefix as the components.
            Assert.Contains(">NC1_count<", bky)
            Assert.Contains("instance_name=""NC2_Button1""", bky)
        End Using
    End Sub

    <Fact>
    Public Sub ScmWritingSetsOrientationAndColourOnlyWhenGiven()
        Using form As Form = MainWindow.Open()
            ' The procedure writes into new project/src, which a fresh window does not yet have.
            Directory.CreateDirectory(Path.Combine(AppDirectory, "new project", "src"))
            Dim written = Function(orientation As Integer, colour As String) As String
                              CallProc(form, "PROC_write_scm_file", "Screen9", "", orientation, colour)
                              Return File.ReadAllText(Path.Combine(AppDirectory, "new project", "src", "Screen9.scm"))
                          End Function
            Assert.Contains("""Uuid"":""0"",""ScreenOrientation"":""portrait"",""Title""", written(1, ""))
            Assert.Contains("""Uuid"":""0"",""BackgroundColor"":""&HFF000000"",""ScreenOrientation"":""landscape"",""Title""", written(2, "&HFF000000"))
            ' Orientation 1 gives portrait and 2 gives landscape, while 0 writes none.
            ' BackgroundColor is written only when a colour is given, and it comes before
            ' ScreenOrientation.
            Assert.Contains("""Uuid"":""0"",""Title""", written(0, Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub LabelEditsThatAreEmptyStartWithNoLetterOrRepeatANameChangeNothing()
        Using form As Form = MainWindow.Open()
            Part(form, "BTN_add_new_screen").PerformClick()
            Dim screen2 As TreeNode = NewScreens(form).Nodes(1)
            ' The rename button's handler starts the edit; the user types the label and ends it.
            Dim edit = Sub(label As String)
                           NewScreens(form).SelectedNode = screen2
                           CallProc(form, "BTN_rename_screen_Click", Nothing, EventArgs.Empty)
                           ' The typed label is put in the TreeView's own private edit box, and
                           ' EndEdit(False) commits it as the user ending the edit would.
                           DirectCast(GetType(TreeView).GetField("edit_text_box", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(NewScreens(form)), TextBox).Text = label
                           screen2.EndEdit(False)
                       End Sub
            Dim shown As List(Of String) = MessageBoxes(DialogResult.OK, Sub()
                                                                             edit("")
                                                                             edit("9lives")
                                                                             edit("Screen1")
                                                                         End Sub)
            Assert.Equal("Screen2", screen2.Text)
            ' The empty label, the one starting with a digit and the duplicate of Screen1 all
            ' leave Screen2 unchanged, with only two messages among the three.
            Assert.Equal(2, shown.Count)
            edit("My Home!")
            ' Spaces and symbols are dropped from an accepted label, and since this edit is
            ' outside MessageBoxes it must show no box.
            Assert.Equal("MyHome", screen2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BoxesRefuseSymbolsAndAFirstKeyThatIsNoLetter()
        Using form As Form = MainWindow.Open()
            Dim box As ToolStripTextBox = Part(form, "TEXTBOX_project_name")
            Dim refused = Function(key As Char) As Boolean
                              Dim args As New KeyPressEventArgs(key)
                              CallProc(form, "Screenname_projectname_TEXTBOX_KeyPress", box, args)
                              Return args.Handled
                          End Function
            ' While the box holds its starting text, a symbol is refused but a digit or an
            ' underscore is let through.
            Assert.Equal({True, False, False}, {refused("!"c), refused("9"c), refused("_"c)})
            box.Text = ""
            ' With the box empty, a digit is refused as the first key, Backspace is refused too,
            ' and a letter is accepted.
            Assert.Equal({True, True, False}, {refused("9"c), refused(ChrW(Keys.Back)), refused("a"c)})
        End Using
    End Sub
End Class
