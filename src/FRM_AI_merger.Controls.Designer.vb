Partial Class FRM_AI_merger
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BTN_help As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LBL_software_version As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents menu_BTN_screen_rename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_TEXTBOX_screen_name As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents BTN_new_project As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TEXTBOX_project_name As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BTN_apply_project_name As System.Windows.Forms.ToolStripButton
    Friend WithEvents BTN_add_new_screen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BTN_build_project As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents BTN_delete_project_node As System.Windows.Forms.ToolStripButton
    Friend WithEvents BTN_rename_screen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents BTN_delete_import_node As System.Windows.Forms.ToolStripButton
    Friend WithEvents BTN_use_source_as_project_template As System.Windows.Forms.ToolStripButton
    Friend WithEvents BTN_import_AI_source As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BTN_screen_orientation_unspecified As System.Windows.Forms.ToolStripButton
    Friend WithEvents BTN_screen_orientation_portrait As System.Windows.Forms.ToolStripButton
    Friend WithEvents BTN_screen_orientation_landscape As System.Windows.Forms.ToolStripButton
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BTN_mit_app_inventor_link As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents TREEVIEW_NEW_project_screens As System.Windows.Forms.TreeView
    Private WithEvents TREEVIEW_imported_projects As System.Windows.Forms.TreeView
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TEXTBOX_screen_name As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BTN_apply_screen_name As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BTN_screen_background_colour1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour10 As System.Windows.Forms.ToolStripMenuItem

End Class
