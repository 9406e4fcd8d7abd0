' Saves and lists imported screen code, and lets the user build a new project's screen tree by
' dragging screens from the imported tree. The two insert routines write one screen's code and its
' component rows to the Access tables through the shared connection con and command com.
' PROC_refresh_TREEVIEW_imported_projects reads the code table back into a two-level tree of
' projects and screens. ItemDrag, DragOver and DragDrop must run in that order: ItemDrag records
' the source tree, DragOver sets the target as the selection, and DragDrop reads that selection.
' The .blk and .bky writers produce the screen files under the new project's src folder.
Imports System.Data.OleDb


Partial Public Class FRM_AI_merger
    Inherits System.Windows.Forms.Form


    Private Sub PROC_write_blk_file(ByVal Mscreen_name, ByVal mblk_data, ByVal mblk_screen_components)
        ' File number 1 is fixed, so only one screen file can be open at a time; OpenMode.Output
        ' overwrites any earlier file of the same name.
        FileOpen(1, mapp_directory & "\new project\src\" & Mscreen_name & ".blk", OpenMode.Output)
        ' The template text uses single quotes so it fits in a VB string literal, and Replace
        ' turns them into double quotes, so the attributes are written as name="value".
        PrintLine(1, Replace("<!DOCTYPE YACodeBlocks SYSTEM 'support/save_format.dtd'>", "'", Chr(34)))
        PrintLine(1, Replace("<YACodeBlocks ya-version='71' lang-version='17'>", "'", Chr(34)))
        PrintLine(1, Replace("<Pages><Page page-name=' ' page-color='237 245 211' page-width='1366' page-height='1600' page-drawer='My Definitions' >", "'", Chr(34)))
        PrintLine(1, "<PageBlocks>")
        ' The block XML is written as given, with no escaping or checks, so the caller must pass
        ' well-formed PageBlocks content.
        PrintLine(1, mblk_data)
        PrintLine(1, "</PageBlocks>")
        PrintLine(1, "</Page>")
        PrintLine(1, "</Pages>")
        PrintLine(1, "<YoungAndroidMaps>")
        PrintLine(1, "<YoungAndroidUuidMap>")
        ' The screen itself is always entry uuid 0 of genus Form, and the caller's component
        ' entries are written after it.
        PrintLine(1, Replace("<YoungAndroidUuidEntry uuid='0' component-id='" & Mscreen_name & "' component-genus='Form' component-version='0' ></YoungAndroidUuidEntry>", "'", Chr(34)))
        PrintLine(1, mblk_screen_components)
        PrintLine(1, "</YoungAndroidUuidMap>")
        PrintLine(1, "</YoungAndroidMaps>")
        PrintLine(1, "</YACodeBlocks>")
        FileClose(1)
    End Sub
    Private Sub PROC_write_bky_file(ByVal Mscreen_name, ByVal mbky_data)
        ' The .bky file is the caller's XML wrapped in one xml root element, with the same fixed
        ' file number and overwrite rule as the .blk writer.
        FileOpen(1, mapp_directory & "\new project\src\" & Mscreen_name & ".bky", OpenMode.Output)
        PrintLine(1, "<xml>")
        PrintLine(1, mbky_data)
        PrintLine(1, "</xml>")
        FileClose(1)
    End Sub

    Private Sub PROC_TBL_screen_code_Add_record(ByVal source_name, ByVal Source_Screen_Name, ByVal blk_code_logic, ByVal blk_code_components, ByVal scm_code, ByVal bky_code_logic)
        Try
            ' The connection is opened and closed around each insert, so con must be closed when
            ' this is called.
            con.Open()
            com = New OleDbCommand("INSERT INTO TBL_screen_code(source_name, Source_Screen_Name, blk_code_logic, blk_code_components, scm_code, bky_code_logic) VALUES (@source_name, @Source_Screen_Name, @blk_code_logic, @blk_code_components, @scm_code, @bky_code_logic)", con)
            ' OleDb binds parameters by position, not by name, so these AddWithValue calls must
            ' keep the same order as the VALUES list.
            com.Parameters.AddWithValue("@source_name", source_name)
            com.Parameters.AddWithValue("@Source_Screen_Name", Source_Screen_Name)
            com.Parameters.AddWithValue("@blk_code_logic", blk_code_logic)
            com.Parameters.AddWithValue("@blk_code_components", blk_code_components)
            com.Parameters.AddWithValue("@scm_code", scm_code)
            com.Parameters.AddWithValue("@bky_code_logic", bky_code_logic)
            com.ExecuteNonQuery()
            con.Close()
        Catch ex As Exception
            MsgBox("MDB SCM & BLK error: " & ex.Message)
            ' The connection is closed after an error so that the next routine's con.Open does not
            ' fail on a connection that is already open.
            If (con.State = ConnectionState.Open) Then con.Close()
        End Try
    End Sub
    Private Sub PROC_TBL_screen_components_Add_record(ByVal source_name, ByVal Source_Screen_Name, ByVal Uuid, ByVal block_id, ByVal Component_Name, ByVal Component_Type, ByVal bky_variable_name)
        Try
            con.Open()
            com = New OleDbCommand("INSERT INTO TBL_screen_components(source_name, Source_Screen_Name, Uuid, block_id, Component_Name, Component_Type, bky_variable_name) VALUES (@source_name, @Source_Screen_Name, @Uuid, @block_id, @Component_Name, @Component_Type, @bky_variable_name)", con)
            com.Parameters.AddWithValue("@source_name", source_name)
            com.Parameters.AddWithValue("@Source_Screen_Name", Source_Screen_Name)
            com.Parameters.AddWithValue("@Uuid", Uuid)
            com.Parameters.AddWithValue("@block_id", block_id)
            com.Parameters.AddWithValue("@Component_Name", Component_Name)
            com.Parameters.AddWithValue("@Component_Type", Component_Type)
            com.Parameters.AddWithValue("@bky_variable_name", bky_variable_name)
            com.ExecuteNonQuery()
            con.Close()
        Catch ex As Exception
            ' The message lists every value except bky_variable_name, in column order, so the
            ' failing row can be found.
            MsgBox("MDB component error: " & ex.Message & "(" & source_name & "," & Source_Screen_Name & "," & Uuid & "," & block_id & "," & Component_Name & "," & Component_Type & ")")
            If (con.State = ConnectionState.Open) Then con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' This removes one project's rows from both tables. If the first delete fails, the second is
    ''' skipped and the error is shown.
    ''' </summary>
    Private Sub PROC_delete_records(ByVal source_name)
        Try
            con.Open()
            ' With LIKE, a name that has no wildcard characters matches only rows with exactly
            ' that source_name.
            com = New OleDbCommand("DELETE FROM TBL_screen_code WHERE source_name LIKE @source_name", con)
            com.Parameters.AddWithValue("@source_name", source_name)
            com.ExecuteNonQuery()
            con.Close()
            ' The connection is closed and opened again between the two deletes, so they run as
            ' separate statements with no transaction around them.
            con.Open()
            com = New OleDbCommand("DELETE FROM TBL_screen_components WHERE source_name LIKE @source_name", con)
            com.Parameters.AddWithValue("@source_name", source_name)
            com.ExecuteNonQuery()
            con.Close()
        Catch ex As Exception
            MsgBox("MDB delete error: " & ex.Message)
            If (con.State = ConnectionState.Open) Then con.Close()
        End Try
    End Sub

    Private Sub PROC_get_data(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rdr As OleDb.OleDbDataReader = Nothing

        Try
            con.Open()
            ' CommandBehavior.CloseConnection makes rdr.Close also close con. At most one row is
            ' read, and its values are not kept.
            rdr = com.ExecuteReader(CommandBehavior.CloseConnection)
            If rdr.HasRows Then
                rdr.Read()
            End If
            rdr.Close()

        Catch ex As Exception
            If (con.State = ConnectionState.Open) Then con.Close()
        End Try

    End Sub
    Private Sub PROC_refresh_TREEVIEW_imported_projects()
        TREEVIEW_imported_projects.Nodes.Clear()

        Dim rdr As OleDb.OleDbDataReader = Nothing
        Dim prev_name As String = ""
        Dim file_type As String

        Try
            con.Open()
            ' Sorting by source_name keeps each project's screens together, so a project node is
            ' added only when the name changes from the row before.
            com = New OleDbCommand("select source_name, Source_Screen_Name,blk_code_logic,bky_code_logic from TBL_screen_code ORDER BY source_name, Source_Screen_Name", con)
            rdr = com.ExecuteReader(CommandBehavior.CloseConnection)
            While rdr.Read()
                If rdr("source_name") <> prev_name Then
                    prev_name = rdr("source_name")
                    ' The project name is used as the node key, so the screen rows below can find
                    ' their parent with Nodes(source_name).
                    TREEVIEW_imported_projects.Nodes.Add(prev_name, rdr("source_name"))
                End If
                file_type = ""
                ' For example, a screen with both logic fields filled gets "(Contains: BLK +
                ' BKY)", one with only BKY gets "(Contains: BKY)", and one with neither gets no
                ' suffix.
                If rdr("blk_code_logic") <> "" Then file_type = "BLK"
                If rdr("bky_code_logic") <> "" Then
                    If file_type = "BLK" Then file_type = file_type & " + "
                    file_type = file_type & "BKY"
                End If

                If file_type <> "" Then file_type = "(Contains: " & file_type & ")"


                ' The Tag holds the bare screen name, because the Text also carries the contents
                ' suffix.
                TREEVIEW_imported_projects.Nodes(rdr("source_name")).Nodes.Add(rdr("Source_Screen_Name"), rdr("Source_Screen_Name") & " " & file_type).tag = rdr("Source_Screen_Name")
            End While
            rdr.Close()

        Catch ex As Exception

            If (con.State = ConnectionState.Open) Then con.Close()
        End Try
        ' The tree was rebuilt with no selection, so the buttons that act on a selected imported
        ' node start disabled.
        BTN_delete_import_node.Enabled = False
        BTN_use_source_as_project_template.Enabled = False

    End Sub

    Private Sub BTN_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_help.Click
        FRM_help.Show()
        FRM_help.BringToFront()

    End Sub

    Private Sub FRM_AI_merger_Load_expand_trees(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TREEVIEW_NEW_project_screens.ExpandAll()
        TREEVIEW_imported_projects.ExpandAll()
    End Sub

    Public Sub TREEVIEW_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TREEVIEW_NEW_project_screens.ItemDrag, TREEVIEW_imported_projects.ItemDrag

        ' The source tree's name is kept so that DragDrop can tell a move inside the new-project
        ' tree from a copy out of the imported tree.
        msource_treeview = sender.name

        ' Only level-1 screen nodes can be dragged; project nodes at level 0 never start a drag.
        If e.Item.level = 1 Then DoDragDrop(e.Item, DragDropEffects.Link)
    End Sub

    Public Sub TREEVIEW_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TREEVIEW_NEW_project_screens.DragEnter, TREEVIEW_imported_projects.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Link
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Public Sub TREEVIEW_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TREEVIEW_NEW_project_screens.DragOver, TREEVIEW_imported_projects.DragOver

        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If

        Dim tvw As TreeView = sender
        ' The imported tree is never given a selection as a drop target, and only the new-project
        ' tree handles DragDrop.
        If tvw.Name = TREEVIEW_imported_projects.Name Then Exit Sub

        Dim treeViewPoint As Point = tvw.PointToClient(New Point(e.X, e.Y))
        Dim destinationNode As TreeNode = tvw.GetNodeAt(treeViewPoint)
        If Not destinationNode Is Nothing Then
            ' Hovering over a screen selects its parent, so the selected drop target is always a
            ' level-0 node.
            If destinationNode.Level = 1 Then
                tvw.SelectedNode = destinationNode.Parent

            Else
                tvw.SelectedNode = destinationNode
            End If
        End If

        e.Effect = DragDropEffects.Link
    End Sub

    Public Sub TREEVIEW_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TREEVIEW_NEW_project_screens.DragDrop

        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If

        Dim tvw As TreeView = sender
        Dim droppedNode As TreeNode = e.Data.GetData("System.Windows.Forms.TreeNode")

        ' The drop goes to the node DragOver selected, not the node under the pointer, and nothing
        ' happens if no node is selected.
        Dim destinationNode As TreeNode = tvw.SelectedNode
        If Not destinationNode Is Nothing Then
            If destinationNode.Level = 1 Then
                destinationNode = destinationNode.Parent
            End If
            If droppedNode.Level = 1 Then
                If msource_treeview = TREEVIEW_NEW_project_screens.Name Then
                    ' A screen moved inside the new-project tree is removed and added again under
                    ' the target, with the same text and tag.
                    droppedNode.Remove()
                    destinationNode.Nodes.Add(1, droppedNode.Text).Tag = droppedNode.Tag
                Else
                    ' For example, screen Screen1 from project Demo becomes "From - (Demo) Screen1
                    ' (Contains: BLK)" with Tag "Demo,Screen1", which records where the screen
                    ' came from.
                    destinationNode.Nodes.Add(1, "From - (" & droppedNode.Parent.Text & ") " & droppedNode.Text).Tag = droppedNode.Parent.Text & "," & droppedNode.Tag
                End If


                ' Image 3 is set on the dragged node itself, which in the import case is still in
                ' the imported tree.
                droppedNode.ImageIndex = 3
                droppedNode.SelectedImageIndex = 3


                destinationNode.Expand()
                ' Add appends, so the last child is the screen just dropped, and it becomes
                ' selected.
                tvw.SelectedNode = destinationNode.Nodes(destinationNode.Nodes.Count - 1)
            End If
        End If
        TREEVIEW_NEW_project_screens.Refresh()
    End Sub

    Private Sub BTN_screen_orientation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_screen_orientation_unspecified.Click, BTN_screen_orientation_portrait.Click, BTN_screen_orientation_landscape.Click
        ' A node must be selected. The button's Tag is used as an image index, and it always goes
        ' on the level-0 screen node.
        If TREEVIEW_NEW_project_screens.SelectedNode.Level = 1 Then
            TREEVIEW_NEW_project_screens.SelectedNode.Parent.SelectedImageIndex = sender.tag
            TREEVIEW_NEW_project_screens.SelectedNode.Parent.ImageIndex = sender.tag
        Else
            TREEVIEW_NEW_project_screens.SelectedNode.SelectedImageIndex = sender.tag
            TREEVIEW_NEW_project_screens.SelectedNode.ImageIndex = sender.tag
        End If

    End Sub

    Private Sub BTN_mit_app_inventor_link_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_mit_app_inventor_link.Click
        ' Opens the web page in the default browser through the shell.
        System.Diagnostics.Process.Start("http://beta.appinventor.mit.edu/")
    End Sub

    Private Sub BTN_mit_app_inventor2_link_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_mit_app_inventor2_link.Click
        System.Diagnostics.Process.Start("http://newblocks.appinventor.mit.edu/")
    End Sub

    Private Sub BTN_screen_background_colour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_screen_background_colour1.Click, BTN_screen_background_colour2.Click, BTN_screen_background_colour6.Click, BTN_screen_background_colour10.Click, BTN_screen_background_colour11.Click, BTN_screen_background_colour12.Click, BTN_screen_background_colour9.Click, BTN_screen_background_colour7.Click, BTN_screen_background_colour4.Click, BTN_screen_background_colour5.Click, BTN_screen_background_colour3.Click, BTN_screen_background_colour8.Click, BTN_screen_background_colour13.Click, BTN_screen_background_colour14.Click
        If TREEVIEW_NEW_project_screens.SelectedNode.Level = 1 Then
            ' The colour button's Tag is stored on the level-0 node, replacing any earlier Tag,
            ' and the button's BackColor is copied onto that node.
            TREEVIEW_NEW_project_screens.SelectedNode.Parent.Tag = sender.tag
            TREEVIEW_NEW_project_screens.SelectedNode.Parent.BackColor = sender.backcolor
        Else
            TREEVIEW_NEW_project_screens.SelectedNode.Tag = sender.tag
            TREEVIEW_NEW_project_screens.SelectedNode.BackColor = sender.backcolor
        End If

    End Sub

End Class
