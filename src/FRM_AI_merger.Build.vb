' Builds a merged project from the screens listed in TREEVIEW_NEW_project_screens. Each top-level
' node is a target screen, and each child node is a source screen whose stored scm, blk and bky
' code is read from the OleDb tables TBL_screen_code and TBL_screen_components. Block ids and
' Uuids are renumbered, and component names are prefixed so that several sources can share one
' screen. The pieces are then joined and handed to the PROC_write_* routines. The steps run in a
' fixed order: create the folder tree, write project.properties, write the screens, zip the
' folder, delete the folder. Every file write uses file number 1 with FileOpen/FileClose, so no
' two writes may be open at once.
Imports System.Data.OleDb
Imports System.IO
Imports Ionic.Zip

Partial Public Class FRM_AI_merger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the "new project" folder under mapp_directory from scratch on every click, and
    ''' leaves only the zip behind.
    ''' </summary>
    Private Sub BTN_build_project_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_build_project.Click
        ' Clearing any earlier build stops stale screens or assets from ending up in the new zip.
        If Directory.Exists(mapp_directory & "\new project") Then
            Directory.Delete(mapp_directory & "\new project", True)
        End If
        'folders
        Directory.CreateDirectory(mapp_directory & "\new project")
        Directory.CreateDirectory(mapp_directory & "\new project\src")
        Directory.CreateDirectory(mapp_directory & "\new project\assets")
        Directory.CreateDirectory(mapp_directory & "\new project\youngandroidproject")

        'project properties
        FileOpen(1, mapp_directory & "\new project\youngandroidproject\project.properties", OpenMode.Output)
        ' The project name becomes part of the main-class path, and the entry screen is fixed as
        ' Screen1.
        PrintLine(1, "main = appinventor." & TEXTBOX_project_name.Text & ".Screen1")
        PrintLine(1, "Name = " & TEXTBOX_project_name.Text)
        PrintLine(1, "assets=../assets")
        PrintLine(1, "source=../src")
        PrintLine(1, "build=../build")
        FileClose(1)

        'screen content 
        Dim Mfile_blk_logic As String = ""
        ' The Mfile_* strings build up one target screen's output across all of its sources.
        Dim Mfile_scm_components As String = ""
        Dim Mfile_blk_components As String = ""
        Dim Mfile_bky_logic As String = ""

        ' The M* strings hold a single source screen's code while its ids and names are rewritten.
        Dim Mblk_logic As String = ""
        Dim Mblk_components As String = ""
        Dim Mscm_components As String = ""
        Dim Mbky_logic As String = ""
        'go through each source screen name in the treeview 
        For Each item As TreeNode In TREEVIEW_NEW_project_screens.Nodes

            ' These are reset for each target screen, so its output holds only its own sources.
            Mfile_scm_components = ""
            Mfile_blk_logic = ""
            Mfile_blk_components = ""
            Mfile_bky_logic = ""
            Dim marr_count As Integer = 0
            ' New ids are built by string concatenation, not addition: with mArr_id 1000002 and
            ' new_id 5, MNew_id is "10000025". Each source gets its own base, so ids from
            ' different sources do not clash.
            Dim mArr_id As Integer = 1000000

            'go through each individual screen name 
            For Each subitem As TreeNode In item.Nodes
                marr_count = marr_count + 1
                mArr_id = mArr_id + 1
                Dim data_results As OleDbDataReader = Nothing
                'check to see if scm/blk code available in database 

                Dim msource_parts() As String = Split(subitem.Tag, ",")
                Mscm_components = ""
                Mblk_logic = ""
                Mblk_components = ""
                Mbky_logic = ""

                Try
                    ' CommandBehavior.CloseConnection makes closing the reader also close con,
                    ' which is why con is opened again before the second query.
                    con.Open()

                    com = New OleDbCommand("SELECT source_name, Source_Screen_Name,  blk_code_logic, blk_code_components, scm_code, bky_code_logic FROM TBL_screen_code WHERE source_name = @source_name AND Source_Screen_Name = @Source_Screen_Name ORDER BY source_name, Source_Screen_Name", con)
                    com.Parameters.AddWithValue("@source_name", msource_parts(0))
                    com.Parameters.AddWithValue("@Source_Screen_Name", msource_parts(1))
                    data_results = com.ExecuteReader(CommandBehavior.CloseConnection)
                    ' Only the first matching row is used. With no row, the four code strings stay
                    ' empty.
                    If data_results.HasRows Then
                        data_results.Read()


                        Mscm_components = data_results.Item("scm_code")
                        Mblk_logic = data_results.Item("blk_code_logic")
                        Mblk_components = data_results.Item("blk_code_components")
                        Mbky_logic = data_results.Item("bky_code_logic")

                    End If
                    data_results.Close()
                    con.Open()
                    com = New OleDbCommand("SELECT source_name, Source_Screen_Name, new_id, Uuid, block_id, Component_Name,Component_Type,bky_variable_name FROM TBL_screen_components WHERE source_name = @source_name AND Source_Screen_Name = @Source_Screen_Name ORDER BY source_name, Source_Screen_Name", con)
                    com.Parameters.AddWithValue("@source_name", msource_parts(0))
                    com.Parameters.AddWithValue("@Source_Screen_Name", msource_parts(1))
                    data_results = com.ExecuteReader(CommandBehavior.CloseConnection)
                    While data_results.Read()



                        ' These are untyped (Object), so the comparisons with 0 below are
                        ' late-bound.
                        Dim MblockId
                        Dim MOld_Uuid
                        Dim MComp_name
                        Dim MMerger_Comp_name
                        Dim MOld_type
                        Dim MNew_id
                        Dim MGlobal_var_name

                        MblockId = data_results.Item("block_id")
                        MOld_Uuid = data_results.Item("Uuid")
                        MOld_type = data_results.Item("Component_Type")
                        ' Rows are read in query order, so each replacement acts on text already
                        ' rewritten by earlier rows.
                        MNew_id = mArr_id & data_results.Item("new_id")


                        MComp_name = data_results.Item("Component_Name")
                        MMerger_Comp_name = data_results.Item("Component_Name")
                        ' A prefix is added only when the target has more than one source. For
                        ' example, Button1 from the second source becomes NC2_Button1.
                        If item.Nodes.Count > 1 Then
                            MMerger_Comp_name = "NC" & marr_count & "_" & MMerger_Comp_name

                        End If
                        MGlobal_var_name = data_results.Item("bky_variable_name")

                        'handle cases when block id = 0 becuase of non edit made in merger, e.g. the user does not enter creen name, labels and doe scm default to '0' in the code blocks
                        If MblockId <> 0 Then
                            'update blk file
                            Mblk_logic = Replace(Mblk_logic, "Block id=""" & MblockId & """", "Block id=""" & MNew_id & """")
                            ' All four places a block id can appear get the same new id, so
                            ' connectors and before/after links still point at the renumbered
                            ' blocks.
                            Mblk_logic = Replace(Mblk_logic, "con-block-id=""" & MblockId & """", "con-block-id=""" & MNew_id & """")
                            Mblk_logic = Replace(Mblk_logic, "<BeforeBlockId>" & MblockId & "<", "<BeforeBlockId>" & MNew_id & "<")
                            Mblk_logic = Replace(Mblk_logic, "<AfterBlockId>" & MblockId & "<", "<AfterBlockId>" & MNew_id & "<")
                            'check to see if field is custome component AND a stub file needs to be created (constultcode\Krazy code blocks\StubVisitor.java), methods custom events and setters and getters
                            Dim mCheck_case As Boolean = False


                            ' Only these component types get their StubParentName and exact Label
                            ' rewritten to the merged name.
                            If MOld_type = "argument" Then mCheck_case = True
                            If MOld_type = "getter" Then mCheck_case = True

                            If MOld_type = "def" Then mCheck_case = True
                            If MOld_type = "getterGlobal" Then mCheck_case = True
                            If MOld_type = "setterGlobal" Then mCheck_case = True
                            'screen events
                            If MOld_type = "define" Then mCheck_case = True
                            If MOld_type = "caller" Then mCheck_case = True
                            If MOld_type = "define-void" Then mCheck_case = True
                            If MOld_type = "caller-command" Then mCheck_case = True


                            If mCheck_case = True Then
                                Mblk_logic = Replace(Mblk_logic, "<StubParentName>" & MComp_name & "</StubParentName>", "<StubParentName>" & MMerger_Comp_name & "</StubParentName>")
                                Mblk_logic = Replace(Mblk_logic, "<Label>" & MComp_name & "</Label>", "<Label>" & MMerger_Comp_name & "</Label>")

                            End If

                        End If

                        'update scm file and bky
                        If MOld_Uuid <> 0 Then


                            ' The Uuid and $Name are rewritten together in the scm JSON, and the
                            ' matching uuid and component-id in the blk components, so both files
                            ' refer to the same renamed component.
                            Mscm_components = Replace(Mscm_components, """Uuid"":""" & MOld_Uuid & """", """Uuid"":""" & MNew_id & """")
                            Mscm_components = Replace(Mscm_components, """$Name"":""" & MComp_name & """", """$Name"":""" & MMerger_Comp_name & """")
                            Mblk_components = Replace(Mblk_components, "uuid=""" & MOld_Uuid & """", "uuid=""" & MNew_id & """")
                            Mblk_components = Replace(Mblk_components, "component-id=""" & MComp_name & """", "component-id=""" & MMerger_Comp_name & """")
                            ' There is no closing tag in the match, so any label that begins with
                            ' the old component name gets the new name.
                            Mblk_logic = Replace(Mblk_logic, "<Label>" & MComp_name, "<Label>" & MMerger_Comp_name)

                        End If

                        ' The bky text is renamed when the row has either a Uuid or a global
                        ' variable name. Both the ">name" and "\"name" forms are covered.
                        If MOld_Uuid <> 0 Or MGlobal_var_name <> 0 Then
                            Mbky_logic = Replace(Mbky_logic, ">" & MComp_name, ">" & MMerger_Comp_name)
                            Mbky_logic = Replace(Mbky_logic, Chr(34) & MComp_name, Chr(34) & MMerger_Comp_name)
                        End If


                    End While
                    con.Close()
                Catch ex As Exception
                    MsgBox("Error: " & ex.Message)
                    If con.State = ConnectionState.Open Then
                        con.Close()

                    End If

                End Try

                'replace label name with screen name 
                Mblk_logic = Replace(Mblk_logic, msource_parts(1), item.Text)

                'reposition blocks if scm has more than one screen      
                Mblk_logic = Replace(Mblk_logic, "<Location><X>10</X><Y>10</Y></Location>", "<Location><X>30</X><Y>" & 30 + (marr_count * 60) & "</Y></Location>")
                ' With several sources, a text block with id marr_count is put in front at Y =
                ' 60*marr_count, labelling the NC prefix. Its single quotes are turned into double
                ' quotes.
                If item.Nodes.Count > 1 Then
                    'replace <Block id='20000001' genus-name='text' ><Location><X>10</X><Y>60</Y></Location><Label>Below is the code blocks for NC1_ (If there are duplicate Screen events please merger them e.g. Screen1.initialize, Screen1.BackPressed, etc.)</Label><Plug><BlockConnector connector-kind='plug' connector-type='poly' init-type='poly' label='' position-type='single' ></BlockConnector></Plug></Block>

                    Mblk_logic = Replace("<Block id='" & marr_count & "' genus-name='text' ><Location><X>10</X><Y>" & (marr_count * 60) & "</Y></Location><Label>Below is the code blocks for NC" & marr_count & "_ (If there are duplicate Screen events please merger them e.g." & item.Text & ".Initialize," & item.Text & ".BackPressed, etc.)</Label><Plug><BlockConnector connector-kind='plug' connector-type='poly' init-type='poly' label='' position-type='single' ></BlockConnector></Plug></Block>", "'", Chr(34)) & Mblk_logic

                    ' reposition bky
                    'replace <location x="20" y="10">
                    Mbky_logic = Replace(Mbky_logic, "y=""10"">", "y=""" & 30 + (marr_count * 60) & """>")
                End If

                ' A comma goes in front of every part except the first and empty ones, so the scm
                ' component lists join into one JSON array for $Components.
                Mfile_scm_components = Mfile_scm_components & IIf(Mfile_scm_components = "" Or Mscm_components = "", "", ",") & Mscm_components
                ' Blank lines separate each source's block logic inside the combined text.
                Mfile_blk_logic = Mfile_blk_logic & vbCrLf & vbCrLf & Mblk_logic & vbCrLf & vbCrLf

                ' Each pass wraps the text built so far in new leading blank lines before adding
                ' this source's components.
                Mfile_blk_components = vbCrLf & vbCrLf & Mfile_blk_components & vbCrLf & vbCrLf & Mblk_components & vbCrLf & vbCrLf
                Mfile_bky_logic = Mfile_bky_logic & vbCrLf & vbCrLf & Mbky_logic & vbCrLf & vbCrLf

                'find the folder with the name of screen_name in My documents\my app inventour project5\assets 
                'If it exists then copy contents to new project
                If Directory.Exists(mapp_directory & "\assets\" & msource_parts(0)) Then
                    ' With overwrite set to True, a later source's asset of the same name replaces
                    ' an earlier one.
                    FileIO.FileSystem.CopyDirectory(mapp_directory & "\assets\" & msource_parts(0),
                                                    mapp_directory & "\new project\assets", True)

                End If

            Next

            ' The node's ImageIndex sets screen orientation, and its Tag is passed as the
            ' background colour.
            PROC_write_scm_file(item.Text, Mfile_scm_components, item.ImageIndex, item.Tag)
            PROC_write_blk_file(item.Text, Mfile_blk_logic, Mfile_blk_components)
            PROC_write_bky_file(item.Text, Mfile_bky_logic)

        Next


        'write file 
        Using zip As ZipFile = New ZipFile()
            ' AddDirectory puts the folder's contents (src, assets, youngandroidproject) at the
            ' zip root.
            zip.AddDirectory(mapp_directory & "\new project")
            zip.Save(mapp_directory & "\" & TEXTBOX_project_name.Text & ".zip")
        End Using

        ' The unzipped working folder is removed once the archive has been saved.
        If Directory.Exists(mapp_directory & "\new project") Then
            Directory.Delete(mapp_directory & "\new project", True)
        End If
        ' /select opens Explorer with the new zip highlighted. The path is quoted, as it holds spaces.
        System.Diagnostics.Process.Start("explorer.exe", "/select,""" & mapp_directory & "\" & TEXTBOX_project_name.Text & ".zip""")


    End Sub

    ''' <summary>
    ''' Writes one screen's .scm file: a Form JSON object whose $Components array holds the
    ''' comma-joined component JSON. The parameters are untyped, so numeric and string comparisons
    ''' are late-bound.
    ''' </summary>
    Private Sub PROC_write_scm_file(ByVal Mscreen_name, ByVal mscreen_components, ByVal screen_orientation, ByVal screen_background_colour)
        FileOpen(1, mapp_directory & "\new project\src\" & Mscreen_name & ".scm", OpenMode.Output)
        Dim MSCreen_orientation As String = ""
        ' An ImageIndex of 1 gives portrait and 2 gives landscape. Any other value adds no
        ' orientation property.
        If screen_orientation = 1 Then MSCreen_orientation = "'ScreenOrientation':'portrait',"
        If screen_orientation = 2 Then MSCreen_orientation = "'ScreenOrientation':'landscape',"

        Dim MBackground_colour As String = ""
        ' An empty Tag leaves out BackgroundColor; otherwise the value is written as given.
        If screen_background_colour <> "" Then MBackground_colour = "'BackgroundColor':'" & screen_background_colour & "',"

        ' The JSON sits between "#|" and "|#" lines, after a "$JSON" marker line.
        Print(1, "#|" & vbLf)
        Print(1, "$JSON" & vbLf)
        ' Each optional property carries its own trailing comma and comes before Title, so the
        ' JSON stays valid whether or not it is present. Single quotes are changed to double
        ' quotes at the end.
        Print(1, Replace("{'YaVersion':'71','Source':'Form','Properties':{'$Name':'" & Mscreen_name & "','$Type':'Form','$Version':'10','Uuid':'0'," & MBackground_colour & MSCreen_orientation & "'Title':'" & Mscreen_name & "','$Components':[", "'", Chr(34)))

        ' The component list is written as-is inside the array opened above; "]}}" then closes the
        ' array, Properties and the root object.
        Print(1, mscreen_components)
        Print(1, "]}}" & vbLf)
        Print(1, "|#")
        FileClose(1)


    End Sub
End Class
