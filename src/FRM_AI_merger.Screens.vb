' Runs the screen-planning part of the merger form. On load it builds a version label, makes sure
' the working folder, its assets subfolder and the database file exist, fills the
' imported-projects tree and starts a new project with one screen. In the new-project tree each
' screen is a level-0 node keyed by the running counter mscreen_index, and level-1 children link
' to screens taken from imported sources. Screen and project names are held to ASCII letters,
' digits and underscore, starting with a letter. Both trees are owner-drawn, and the screen keyed
' "1" is protected from renaming and deletion through the buttons.
Imports System.Deployment.Application
Imports System.Text.RegularExpressions
Imports System.IO
Partial Public Class FRM_AI_merger
    Inherits System.Windows.Forms.Form


    Private Sub FRM_AI_merger_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strVersion As String = " Developing "
        If (ApplicationDeployment.IsNetworkDeployed) Then strVersion = String.Concat(New String() {ApplicationDeployment.CurrentDeployment.CurrentVersion.Major.ToString(), ".", ApplicationDeployment.CurrentDeployment.CurrentVersion.Minor.ToString(), ".", ApplicationDeployment.CurrentDeployment.CurrentVersion.MinorRevision.ToString()})
        ' The result is "(V1.2.5Alpha)" when deployed and "(V Developing Alpha)" in development,
        ' because only the default text carries spaces.
        Text += "(V" & strVersion & "Alpha)"
        LBL_software_version.Text = "(V" & strVersion & "Alpha)"
        FRM_help.LBL_software_version.Text = "(V" & strVersion & "Alpha)"

        If Not Directory.Exists(mapp_directory) Then Directory.CreateDirectory(mapp_directory)
        If Not Directory.Exists(mapp_directory & "\assets") Then Directory.CreateDirectory(mapp_directory & "\assets")

        ' The database is seeded from the embedded resource only when the file is missing, so an
        ' existing database and its imported records are never overwritten.
        If Not File.Exists(mapp_database) Then
            Dim inf As MemoryStream = New MemoryStream(My.Resources.AI_Source_database)
            Dim outf As FileStream = File.OpenWrite(mapp_database)
            inf.WriteTo(outf)
            outf.Close()
        End If

        ' The imported tree is filled before the new project starts, so the template and delete
        ' buttons have nodes to act on.
        PROC_refresh_TREEVIEW_imported_projects()

        PROC_start_New_AI_project()


        ' Settings are reloaded from storage before show_help is tested; only the value 1 opens
        ' the help window.
        My.Settings.Reload()
        If My.Settings.show_help = 1 Then FRM_help.Show()
    End Sub

    Private Sub FRM_AI_merger_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Help may be shown during Load, before the main form appears, so it is raised again once
        ' the main form is visible.
        FRM_help.BringToFront()
    End Sub

    ''' <summary>
    ''' A selected project node gets a light gray fill with black text, and any other node uses the
    ''' window colours, so the selection looks the same whether or not the tree has focus.
    ''' </summary>
    Private Sub TREEVIEW_imported_projects_DrawNode(sender As Object, e As DrawTreeNodeEventArgs) Handles TREEVIEW_imported_projects.DrawNode
        If (e.State And TreeNodeStates.Selected) <> 0 Then
            e.Graphics.FillRectangle(Brushes.LightGray, e.Bounds)
            TextRenderer.DrawText(e.Graphics, e.Node.Text, e.Node.NodeFont,
                    e.Bounds, Color.Black, Color.Empty, TextFormatFlags.[Default])
        Else
            e.Graphics.FillRectangle(SystemBrushes.Window, e.Bounds)
            TextRenderer.DrawText(e.Graphics, e.Node.Text, e.Node.NodeFont,
                    e.Bounds, SystemColors.WindowText, Color.Empty, TextFormatFlags.[Default])
        End If
    End Sub

    Private Sub TREEVIEW_NEW_project_screens_Click(sender As Object, e As EventArgs) Handles TREEVIEW_NEW_project_screens.Click
        ' This is a late-bound call on an Object, which needs Option Strict Off. It repaints the
        ' tree so the custom drawing follows the click.
        sender.refresh

    End Sub

    Private Sub TREEVIEW_NEW_project_screens_DrawNode(sender As Object, e As DrawTreeNodeEventArgs) Handles TREEVIEW_NEW_project_screens.DrawNode
        Dim rect_height, rect_width, rect_x, rect_y As Integer
        Dim tree As TreeView = CType(sender, TreeView)
        rect_x = e.Bounds.Left
        rect_y = e.Bounds.Top
        ' rect_width takes the bounds' Right edge rather than its width, so the fill and the later
        ' suffix position both measure from Right.
        rect_width = e.Bounds.Right
        rect_height = e.Bounds.Bottom - e.Bounds.Top
        If (e.State And TreeNodeStates.Selected) <> 0 Then
            e.Graphics.FillRectangle(Brushes.LightGray, rect_x, rect_y, rect_width, rect_height)
        Else
            e.Graphics.FillRectangle(SystemBrushes.Window, rect_x, rect_y, rect_width, rect_height)
        End If
        ' A screen node gets a circle in its BackColor, with a diameter of row height minus 4 and
        ' a black 2-pixel outline, and its text moves right by one row height.
        If e.Node.Level = 0 Then
            Using mbrush As New SolidBrush(e.Node.BackColor), mpen As New Pen(Brushes.Black, 2)
                e.Graphics.FillEllipse(mbrush, rect_x + 1, rect_y + 1, rect_height - 4, rect_height - 4)
                e.Graphics.DrawEllipse(mpen, rect_x + 1, rect_y + 1, rect_height - 4, rect_height - 4)
            End Using
            rect_x = rect_x + rect_height
        End If
        e.Graphics.DrawString(e.Node.Text, tree.Font, Brushes.Black, CSng(rect_x), CSng(rect_y))
        rect_x = rect_x + rect_width

        If e.Node.Level = 1 Then
            If e.Node.Parent.Nodes.Count > 1 Then
                ' Under a screen that has several linked sources, each child shows a blue suffix
                ' 45 pixels left of Left+Right. The + binds tighter than &, so the second child
                ' reads "...NC2_". With Left 20 and Right 200 it is drawn at x 175.
                e.Graphics.DrawString("...NC" & e.Node.Index + 1 & "_", tree.Font, Brushes.Blue, CSng(rect_x - 45), CSng(rect_y))
            End If
        End If
    End Sub

    Private Sub BTN_rename_screen_Click(sender As Object, e As EventArgs) Handles BTN_rename_screen.Click

        ' Label editing stays on only for this one edit; AfterLabelEdit turns it off again.
        TREEVIEW_NEW_project_screens.LabelEdit = True
        TREEVIEW_NEW_project_screens.SelectedNode.BeginEdit()
    End Sub

    Private Sub TREEVIEW_NEW_project_screens_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TREEVIEW_NEW_project_screens.BeforeLabelEdit
        ' Only screen nodes can be renamed in place; linked source children are refused.
        If e.Node.Level = 0 Then
            e.CancelEdit = False
        Else
            e.CancelEdit = True
        End If
    End Sub

    Private Sub TREEVIEW_NEW_project_screens_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TREEVIEW_NEW_project_screens.AfterLabelEdit
        TREEVIEW_NEW_project_screens.LabelEdit = False
        ' Label is Nothing when the user leaves the edit without changing the text.
        If e.Label Is Nothing Then
            e.CancelEdit = True
        ElseIf Trim(e.Label) = String.Empty Then
            e.CancelEdit = True
        Else
            ' A first character that is not an ASCII letter survives the letter-stripping replace
            ' and leaves length 1.
            If Len(Regex.Replace(Mid(Trim(e.Label), 1, 1), "[A-Za-z]", "")) = 1 Then
                MsgBox("'" & Trim(e.Label) & "' is not a valid screen name." & vbCrLf & "The Screen name must start with a letter.", MsgBoxStyle.Exclamation, "Invalid Screen name")
            Else
                ' Any character outside the ASCII letters, digits and underscore is removed, so
                ' "My Screen!" becomes "MyScreen".
                Dim newString As String = Regex.Replace(e.Label, "[^A-Za-z0-9_]", "")
                Dim i_screennames_exist As Boolean = False
                ' The duplicate test scans only top-level screen nodes, compares case-sensitively
                ' and includes the node being edited, so keeping its current name counts as a
                ' duplicate.
                For Each cur_TreeNode As TreeNode In TREEVIEW_NEW_project_screens.Nodes
                    If cur_TreeNode.Text = newString Then i_screennames_exist = True
                Next

                If i_screennames_exist Then
                    MsgBox("'" & newString & "' is already used." & vbCrLf & "Please type a unique screen name that does exist.", MsgBoxStyle.Exclamation, "Duplicate Screen name")
                Else
                    TREEVIEW_NEW_project_screens.SelectedNode.Text = newString
                End If
            End If
            ' The tree's own edit is always cancelled, so the raw label never lands. An accepted
            ' name has already been written, filtered, through SelectedNode.Text.
            e.CancelEdit = True
        End If

    End Sub


    Private Sub Screenname_projectname_TEXTBOX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TEXTBOX_project_name.KeyPress, TEXTBOX_screen_name.KeyPress
        ' Enter moves focus to the form, which fires the LostFocus validation. Enter itself then
        ' fails the character test below and is swallowed.
        If e.KeyChar = ChrW(Keys.Return) Then Me.Focus()
        If (Char.IsLetterOrDigit(e.KeyChar) Or e.KeyChar = "_") Or e.KeyChar = ChrW(Keys.Back) Then

            ' In an empty box only a letter is accepted, so a name cannot begin with a digit, an
            ' underscore or Backspace. Char.IsLetter also accepts non-ASCII letters, which the
            ' LostFocus regex later removes.
            If sender.Text.Length = 0 Then
                If Char.IsLetter(e.KeyChar) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            Else
                e.Handled = False
            End If

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub TEXTBOX_project_name_LostFocus(sender As Object, e As EventArgs) Handles TEXTBOX_project_name.LostFocus
        Dim MText = ""
        ' An empty project name falls back to "New_project".
        If TEXTBOX_project_name.Text = "" Then
            TEXTBOX_project_name.Text = "New_project"
        Else
            ' The first-character test uses the trimmed text while the strip uses the raw text;
            ' the regex removes spaces anyway. " 9 lives" becomes "AI_9lives".
            If Len(Regex.Replace(Mid(Trim(TEXTBOX_project_name.Text), 1, 1), "[A-Za-z]", "")) = 1 Then
                MsgBox("'" & Trim(TEXTBOX_project_name.Text) & "' is not a valid project name." & vbCrLf & "The project name must start with a letter." & vbCrLf & "'AI_' will be add to the start of the project name to make it valid.", MsgBoxStyle.Exclamation, "Invalid Screen name")
                MText = "AI_"
            End If
            TEXTBOX_project_name.Text = MText & Regex.Replace(TEXTBOX_project_name.Text, "[^A-Za-z0-9_]", "")
        End If
    End Sub

    Private Sub TEXTBOX_screen_name_LostFocus(sender As Object, e As EventArgs) Handles TEXTBOX_screen_name.LostFocus
        Dim MText = ""

        ' An empty screen-name box leaves the node unchanged.
        If TEXTBOX_screen_name.Text <> "" Then
            If (Len(Regex.Replace(Mid(Trim(TEXTBOX_screen_name.Text), 1, 1), "[A-Za-z]", ""))) = 1 Then
                MsgBox("'" & Trim(TEXTBOX_screen_name.Text) & "' is not a valid project name." & vbCrLf & "The screen name must start with a letter." & vbCrLf & "'SCN_' will be add to the start of the screen name to make it valid.", MsgBoxStyle.Exclamation, "Invalid Screen name")
                MText = "SCN_"
            End If

            ' With a linked source child selected, the name goes to its parent screen, matching
            ' what AfterSelect puts in the box.
            If TREEVIEW_NEW_project_screens.SelectedNode.Level = 0 Then
                TREEVIEW_NEW_project_screens.SelectedNode.Text = MText & Regex.Replace(TEXTBOX_screen_name.Text, "[^A-Za-z0-9_]", "")
            Else
                TREEVIEW_NEW_project_screens.SelectedNode.Parent.Text = MText & Regex.Replace(TEXTBOX_screen_name.Text, "[^A-Za-z0-9_]", "")
            End If
        End If
        TREEVIEW_NEW_project_screens.SelectedNode = TREEVIEW_NEW_project_screens.SelectedNode
    End Sub

    Private Sub TREEVIEW_NEW_project_screens_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TREEVIEW_NEW_project_screens.AfterSelect
        TEXTBOX_screen_name.Enabled = True
        BTN_apply_screen_name.Enabled = True
        BTN_delete_project_node.Enabled = True
        ' Name is a string compared with the number 1, which converts late-bound; only the screen
        ' keyed "1" locks renaming and deleting. A child of that screen locks renaming but leaves
        ' delete enabled.
        If e.Node.Level = 0 And e.Node.Name = 1 Then
            TEXTBOX_screen_name.Enabled = False
            BTN_apply_screen_name.Enabled = False
            BTN_delete_project_node.Enabled = False
        End If
        If e.Node.Level = 1 Then
            TEXTBOX_screen_name.Text = e.Node.Parent.Text
            If e.Node.Parent.Name = 1 Then
                TEXTBOX_screen_name.Enabled = False
                BTN_apply_screen_name.Enabled = False
            End If
        Else
            TEXTBOX_screen_name.Text = e.Node.Text
        End If
    End Sub

    Private Sub TREEVIEW_imported_projects_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TREEVIEW_imported_projects.AfterSelect
        ' Only project-level nodes can be deleted or used as a template; their children are
        ' screens.
        If e.Node.Level = 0 Then
            BTN_delete_import_node.Enabled = True
            BTN_use_source_as_project_template.Enabled = True
        Else
            BTN_delete_import_node.Enabled = False
            BTN_use_source_as_project_template.Enabled = False
        End If
    End Sub

    Private Sub PROC_start_New_AI_project()
        TREEVIEW_NEW_project_screens.Nodes.Clear()
        ' Resetting the counter makes the first screen key "1" with text "Screen1", and selecting
        ' it runs AfterSelect, which locks it.
        mscreen_index = 1
        TREEVIEW_NEW_project_screens.Nodes.Add(mscreen_index.ToString, "Screen" & mscreen_index)
        TREEVIEW_NEW_project_screens.SelectedNode = TREEVIEW_NEW_project_screens.Nodes.Item(0)

    End Sub

    Private Sub BTN_new_project_Click(sender As Object, e As EventArgs) Handles BTN_new_project.Click

        PROC_start_New_AI_project()
    End Sub

    Private Sub BTN_add_new_screen_Click(sender As Object, e As EventArgs) Handles BTN_add_new_screen.Click


        ' The counter only grows, so keys stay unique until the next reset. After adding Screen2
        ' to Screen4, deleting Screen3 and adding again gives Screen5.
        mscreen_index += 1
        TREEVIEW_NEW_project_screens.Nodes.Add(mscreen_index.ToString, "Screen" & mscreen_index, 0)
        TREEVIEW_NEW_project_screens.SelectedNode = TREEVIEW_NEW_project_screens.Nodes.Item(TREEVIEW_NEW_project_screens.Nodes.Count - 1)

    End Sub

    Private Sub BTN_use_source_as_project_template_Click(sender As Object, e As EventArgs) Handles BTN_use_source_as_project_template.Click
        TREEVIEW_NEW_project_screens.Nodes.Clear()

        TEXTBOX_project_name.Text = TREEVIEW_imported_projects.SelectedNode.Text
        mscreen_index = 1
        Dim incrindex As Integer = 0
        Dim node_text = ""
        For Each cur_TreeNode As TreeNode In TREEVIEW_imported_projects.SelectedNode.Nodes
            ' A source screen tagged "Screen1" keeps key 1, and every other screen takes the next
            ' counter value in source order.
            If cur_TreeNode.Tag = "Screen1" Then
                incrindex = 1
            Else
                mscreen_index += 1
                incrindex = mscreen_index
            End If
            TREEVIEW_NEW_project_screens.Nodes.Add(incrindex.ToString, cur_TreeNode.Tag)
            ' The screen is found again by its string key. The child uses image 3 and is tagged
            ' "Project,ScreenTag", so project "Quiz" with screen "Score" gives "Quiz,Score".
            TREEVIEW_NEW_project_screens.Nodes.Item(incrindex.ToString).Nodes.Add(incrindex.ToString, "From - (" & TREEVIEW_imported_projects.SelectedNode.Text & ") " & cur_TreeNode.Text, 3, 3).Tag = TREEVIEW_imported_projects.SelectedNode.Text & "," & cur_TreeNode.Tag
        Next
        ' The first node in source order is selected, which is not necessarily the one keyed 1.
        TREEVIEW_NEW_project_screens.SelectedNode = TREEVIEW_NEW_project_screens.Nodes.Item(0)
    End Sub



    Private Sub BTN_delete_import_node_Click(sender As Object, e As EventArgs) Handles BTN_delete_import_node.Click
        ' Records are deleted by the project's display text, and the tree is then rebuilt from the
        ' database.
        PROC_delete_records(TREEVIEW_imported_projects.SelectedNode.Text)

        PROC_refresh_TREEVIEW_imported_projects()

    End Sub

    Private Sub BTN_delete_project_node_Click(sender As Object, e As EventArgs) Handles BTN_delete_project_node.Click

        TREEVIEW_NEW_project_screens.SelectedNode.Remove()
        ' After a removal, the last remaining screen becomes the selection.
        TREEVIEW_NEW_project_screens.SelectedNode = TREEVIEW_NEW_project_screens.Nodes.Item(TREEVIEW_NEW_project_screens.Nodes.Count - 1)

    End Sub

    Private Sub BTN_import_AI_source_Click(sender As Object, e As EventArgs) Handles BTN_import_AI_source.Click

        OpenFileDialog1.Filter = "AI source file|*.zip"
        OpenFileDialog1.Title = "Import App Inventor source zip file"
        ' The name box starts with the "*.zip" pattern, and the filter shows only zip archives.
        OpenFileDialog1.FileName = "*.zip"
        OpenFileDialog1.ShowDialog()
    End Sub


End Class
