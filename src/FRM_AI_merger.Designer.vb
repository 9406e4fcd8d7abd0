Partial Class FRM_AI_merger
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_AI_merger))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.BTN_delete_project_node = New System.Windows.Forms.ToolStripButton()
        Me.BTN_add_new_screen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BTN_rename_screen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.TEXTBOX_screen_name = New System.Windows.Forms.ToolStripTextBox()
        Me.BTN_apply_screen_name = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.BTN_screen_orientation_unspecified = New System.Windows.Forms.ToolStripButton()
        Me.BTN_screen_orientation_portrait = New System.Windows.Forms.ToolStripButton()
        Me.BTN_screen_orientation_landscape = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BTN_screen_background_colour1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_screen_background_colour14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TREEVIEW_NEW_project_screens = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.BTN_new_project = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TEXTBOX_project_name = New System.Windows.Forms.ToolStripTextBox()
        Me.BTN_apply_project_name = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BTN_build_project = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.BTN_delete_import_node = New System.Windows.Forms.ToolStripButton()
        Me.BTN_use_source_as_project_template = New System.Windows.Forms.ToolStripButton()
        Me.BTN_import_AI_source = New System.Windows.Forms.ToolStripButton()
        Me.TREEVIEW_imported_projects = New System.Windows.Forms.TreeView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LBL_software_version = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BTN_help = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BTN_mit_app_inventor2_link = New System.Windows.Forms.Button()
        Me.BTN_mit_app_inventor_link = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTN_help, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ToolStrip2)
        Me.GroupBox2.Controls.Add(Me.TREEVIEW_NEW_project_screens)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(519, 352)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "New project screens"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BTN_delete_project_node, Me.BTN_add_new_screen, Me.ToolStripSeparator4, Me.BTN_rename_screen, Me.ToolStripLabel2, Me.TEXTBOX_screen_name, Me.BTN_apply_screen_name, Me.ToolStripSeparator8, Me.BTN_screen_orientation_unspecified, Me.BTN_screen_orientation_portrait, Me.BTN_screen_orientation_landscape, Me.ToolStripSeparator7, Me.ToolStripDropDownButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 17)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(513, 37)
        Me.ToolStrip2.TabIndex = 14
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'BTN_delete_project_node
        '
        Me.BTN_delete_project_node.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_delete_project_node.Enabled = False
        Me.BTN_delete_project_node.Image = My.Resources.Resources.Delete
        Me.BTN_delete_project_node.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_delete_project_node.Name = "BTN_delete_project_node"
        Me.BTN_delete_project_node.Size = New System.Drawing.Size(34, 34)
        Me.BTN_delete_project_node.ToolTipText = "Delete selected item from project"
        '
        'BTN_add_new_screen
        '
        Me.BTN_add_new_screen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_add_new_screen.Image = My.Resources.Resources.add_screen
        Me.BTN_add_new_screen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_add_new_screen.Name = "BTN_add_new_screen"
        Me.BTN_add_new_screen.Size = New System.Drawing.Size(34, 34)
        Me.BTN_add_new_screen.Text = "ToolStripButton7"
        Me.BTN_add_new_screen.ToolTipText = "Add a new screen to the project"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 37)
        '
        'BTN_rename_screen
        '
        Me.BTN_rename_screen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_rename_screen.Enabled = False
        Me.BTN_rename_screen.Image = My.Resources.Resources.Text_edit
        Me.BTN_rename_screen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_rename_screen.Name = "BTN_rename_screen"
        Me.BTN_rename_screen.Size = New System.Drawing.Size(34, 34)
        Me.BTN_rename_screen.Text = "ToolStripButton6"
        Me.BTN_rename_screen.ToolTipText = "Edit the screen name"
        Me.BTN_rename_screen.Visible = False
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(78, 34)
        Me.ToolStripLabel2.Text = "Screen name:"
        '
        'TEXTBOX_screen_name
        '
        Me.TEXTBOX_screen_name.AutoSize = False
        Me.TEXTBOX_screen_name.Name = "TEXTBOX_screen_name"
        Me.TEXTBOX_screen_name.Size = New System.Drawing.Size(100, 37)
        Me.TEXTBOX_screen_name.Text = "Screen1"
        '
        'BTN_apply_screen_name
        '
        Me.BTN_apply_screen_name.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_apply_screen_name.Image = My.Resources.Resources.tick_on
        Me.BTN_apply_screen_name.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_apply_screen_name.Name = "BTN_apply_screen_name"
        Me.BTN_apply_screen_name.Size = New System.Drawing.Size(34, 34)
        Me.BTN_apply_screen_name.Text = "ToolStripButton1"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 37)
        '
        'BTN_screen_orientation_unspecified
        '
        Me.BTN_screen_orientation_unspecified.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_screen_orientation_unspecified.Image = My.Resources.Resources.screen_unspecified
        Me.BTN_screen_orientation_unspecified.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_screen_orientation_unspecified.Name = "BTN_screen_orientation_unspecified"
        Me.BTN_screen_orientation_unspecified.Size = New System.Drawing.Size(34, 34)
        Me.BTN_screen_orientation_unspecified.Tag = "0"
        Me.BTN_screen_orientation_unspecified.Text = "ToolStripButton1"
        Me.BTN_screen_orientation_unspecified.ToolTipText = "Screen orientation Unspeciefied"
        '
        'BTN_screen_orientation_portrait
        '
        Me.BTN_screen_orientation_portrait.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_screen_orientation_portrait.Image = My.Resources.Resources.screen_portrait
        Me.BTN_screen_orientation_portrait.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_screen_orientation_portrait.Name = "BTN_screen_orientation_portrait"
        Me.BTN_screen_orientation_portrait.Size = New System.Drawing.Size(34, 34)
        Me.BTN_screen_orientation_portrait.Tag = "1"
        Me.BTN_screen_orientation_portrait.Text = "ToolStripButton2"
        Me.BTN_screen_orientation_portrait.ToolTipText = "Screen orientation Portrait"
        '
        'BTN_screen_orientation_landscape
        '
        Me.BTN_screen_orientation_landscape.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_screen_orientation_landscape.Image = My.Resources.Resources.screen_landscape
        Me.BTN_screen_orientation_landscape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_screen_orientation_landscape.Name = "BTN_screen_orientation_landscape"
        Me.BTN_screen_orientation_landscape.Size = New System.Drawing.Size(34, 34)
        Me.BTN_screen_orientation_landscape.Tag = "2"
        Me.BTN_screen_orientation_landscape.Text = "ToolStripButton3"
        Me.BTN_screen_orientation_landscape.ToolTipText = "Screen orientation Landscape"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 37)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BTN_screen_background_colour1, Me.BTN_screen_background_colour2, Me.BTN_screen_background_colour3, Me.BTN_screen_background_colour4, Me.BTN_screen_background_colour5, Me.BTN_screen_background_colour6, Me.BTN_screen_background_colour7, Me.BTN_screen_background_colour8, Me.BTN_screen_background_colour9, Me.BTN_screen_background_colour10, Me.BTN_screen_background_colour11, Me.BTN_screen_background_colour12, Me.BTN_screen_background_colour13, Me.BTN_screen_background_colour14})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.colour_wheel
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripDropDownButton1.ShowDropDownArrow = False
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.ToolTipText = "Screen background colour"
        '
        'BTN_screen_background_colour1
        '
        Me.BTN_screen_background_colour1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BTN_screen_background_colour1.Name = "BTN_screen_background_colour1"
        Me.BTN_screen_background_colour1.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour1.Text = "None"
        Me.BTN_screen_background_colour1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour2
        '
        Me.BTN_screen_background_colour2.BackColor = System.Drawing.Color.Black
        Me.BTN_screen_background_colour2.ForeColor = System.Drawing.Color.White
        Me.BTN_screen_background_colour2.Name = "BTN_screen_background_colour2"
        Me.BTN_screen_background_colour2.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour2.Tag = "&HFF000000"
        Me.BTN_screen_background_colour2.Text = "Black"
        '
        'BTN_screen_background_colour3
        '
        Me.BTN_screen_background_colour3.BackColor = System.Drawing.Color.DimGray
        Me.BTN_screen_background_colour3.ForeColor = System.Drawing.Color.White
        Me.BTN_screen_background_colour3.Name = "BTN_screen_background_colour3"
        Me.BTN_screen_background_colour3.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour3.Tag = "&HFF444444"
        Me.BTN_screen_background_colour3.Text = "Dark Gray"
        Me.BTN_screen_background_colour3.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour4
        '
        Me.BTN_screen_background_colour4.BackColor = System.Drawing.Color.Gray
        Me.BTN_screen_background_colour4.ForeColor = System.Drawing.Color.White
        Me.BTN_screen_background_colour4.Name = "BTN_screen_background_colour4"
        Me.BTN_screen_background_colour4.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour4.Tag = "&HFF888888"
        Me.BTN_screen_background_colour4.Text = "Gray"
        Me.BTN_screen_background_colour4.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour5
        '
        Me.BTN_screen_background_colour5.BackColor = System.Drawing.Color.LightGray
        Me.BTN_screen_background_colour5.Name = "BTN_screen_background_colour5"
        Me.BTN_screen_background_colour5.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour5.Tag = "&HFFCCCCCC"
        Me.BTN_screen_background_colour5.Text = "Light Gray"
        Me.BTN_screen_background_colour5.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour6
        '
        Me.BTN_screen_background_colour6.BackColor = System.Drawing.Color.White
        Me.BTN_screen_background_colour6.Name = "BTN_screen_background_colour6"
        Me.BTN_screen_background_colour6.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour6.Tag = "&HFFFFFFFF"
        Me.BTN_screen_background_colour6.Text = "White"
        Me.BTN_screen_background_colour6.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour7
        '
        Me.BTN_screen_background_colour7.BackColor = System.Drawing.Color.Blue
        Me.BTN_screen_background_colour7.ForeColor = System.Drawing.Color.White
        Me.BTN_screen_background_colour7.Name = "BTN_screen_background_colour7"
        Me.BTN_screen_background_colour7.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour7.Tag = "&HFF0000FF"
        Me.BTN_screen_background_colour7.Text = "Blue"
        Me.BTN_screen_background_colour7.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour8
        '
        Me.BTN_screen_background_colour8.BackColor = System.Drawing.Color.Cyan
        Me.BTN_screen_background_colour8.Name = "BTN_screen_background_colour8"
        Me.BTN_screen_background_colour8.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour8.Tag = "&HFF00FFFF"
        Me.BTN_screen_background_colour8.Text = "Cyan"
        '
        'BTN_screen_background_colour9
        '
        Me.BTN_screen_background_colour9.BackColor = System.Drawing.Color.Lime
        Me.BTN_screen_background_colour9.ForeColor = System.Drawing.Color.Black
        Me.BTN_screen_background_colour9.Name = "BTN_screen_background_colour9"
        Me.BTN_screen_background_colour9.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour9.Tag = "&HFF00FF00"
        Me.BTN_screen_background_colour9.Text = "Green"
        Me.BTN_screen_background_colour9.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour10
        '
        Me.BTN_screen_background_colour10.BackColor = System.Drawing.Color.Red
        Me.BTN_screen_background_colour10.Name = "BTN_screen_background_colour10"
        Me.BTN_screen_background_colour10.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour10.Tag = "&HFFFF0000"
        Me.BTN_screen_background_colour10.Text = "Red"
        Me.BTN_screen_background_colour10.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour11
        '
        Me.BTN_screen_background_colour11.BackColor = System.Drawing.Color.Orange
        Me.BTN_screen_background_colour11.Name = "BTN_screen_background_colour11"
        Me.BTN_screen_background_colour11.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour11.Tag = "&HFFFFC800"
        Me.BTN_screen_background_colour11.Text = "Orange"
        Me.BTN_screen_background_colour11.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour12
        '
        Me.BTN_screen_background_colour12.BackColor = System.Drawing.Color.Yellow
        Me.BTN_screen_background_colour12.Name = "BTN_screen_background_colour12"
        Me.BTN_screen_background_colour12.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour12.Tag = "&HFFFFFF00"
        Me.BTN_screen_background_colour12.Text = "Yellow"
        Me.BTN_screen_background_colour12.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'BTN_screen_background_colour13
        '
        Me.BTN_screen_background_colour13.BackColor = System.Drawing.Color.Pink
        Me.BTN_screen_background_colour13.Name = "BTN_screen_background_colour13"
        Me.BTN_screen_background_colour13.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour13.Tag = "&HFFFFAFAF"
        Me.BTN_screen_background_colour13.Text = "Pink"
        '
        'BTN_screen_background_colour14
        '
        Me.BTN_screen_background_colour14.BackColor = System.Drawing.Color.Magenta
        Me.BTN_screen_background_colour14.Name = "BTN_screen_background_colour14"
        Me.BTN_screen_background_colour14.Size = New System.Drawing.Size(128, 22)
        Me.BTN_screen_background_colour14.Tag = "&HFFFF00FF"
        Me.BTN_screen_background_colour14.Text = "Magenta"
        '
        'TREEVIEW_NEW_project_screens
        '
        Me.TREEVIEW_NEW_project_screens.AllowDrop = True
        Me.TREEVIEW_NEW_project_screens.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TREEVIEW_NEW_project_screens.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TREEVIEW_NEW_project_screens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TREEVIEW_NEW_project_screens.HideSelection = False
        Me.TREEVIEW_NEW_project_screens.ImageIndex = 0
        Me.TREEVIEW_NEW_project_screens.ImageList = Me.ImageList1
        Me.TREEVIEW_NEW_project_screens.Location = New System.Drawing.Point(6, 55)
        Me.TREEVIEW_NEW_project_screens.Name = "TREEVIEW_NEW_project_screens"
        Me.TREEVIEW_NEW_project_screens.SelectedImageIndex = 0
        Me.TREEVIEW_NEW_project_screens.ShowLines = False
        Me.TREEVIEW_NEW_project_screens.Size = New System.Drawing.Size(508, 291)
        Me.TREEVIEW_NEW_project_screens.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "screen_unspecified.png")
        Me.ImageList1.Images.SetKeyName(1, "screen_portrait.png")
        Me.ImageList1.Images.SetKeyName(2, "screen_landscape.png")
        Me.ImageList1.Images.SetKeyName(3, "blank.gif")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 37)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BTN_new_project, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.TEXTBOX_project_name, Me.BTN_apply_project_name, Me.ToolStripSeparator2, Me.BTN_build_project})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 17)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(360, 37)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'BTN_new_project
        '
        Me.BTN_new_project.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_new_project.Image = My.Resources.Resources._New
        Me.BTN_new_project.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_new_project.Name = "BTN_new_project"
        Me.BTN_new_project.Size = New System.Drawing.Size(34, 34)
        Me.BTN_new_project.Text = "ToolStripButton1"
        Me.BTN_new_project.ToolTipText = "Start a new project"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 37)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(82, 34)
        Me.ToolStripLabel1.Text = "Project Name:"
        '
        'TEXTBOX_project_name
        '
        Me.TEXTBOX_project_name.Name = "TEXTBOX_project_name"
        Me.TEXTBOX_project_name.Size = New System.Drawing.Size(150, 37)
        Me.TEXTBOX_project_name.Text = "New_project"
        Me.TEXTBOX_project_name.ToolTipText = "Must start with a letter then (a-z A-Z 0-9 _)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'BTN_apply_project_name
        '
        Me.BTN_apply_project_name.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_apply_project_name.Image = My.Resources.Resources.tick_on
        Me.BTN_apply_project_name.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_apply_project_name.Name = "BTN_apply_project_name"
        Me.BTN_apply_project_name.Size = New System.Drawing.Size(34, 34)
        Me.BTN_apply_project_name.Text = "ToolStripButton5"
        Me.BTN_apply_project_name.ToolTipText = "Apply project name"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 37)
        '
        'BTN_build_project
        '
        Me.BTN_build_project.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_build_project.Image = My.Resources.Resources.package
        Me.BTN_build_project.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_build_project.Name = "BTN_build_project"
        Me.BTN_build_project.Size = New System.Drawing.Size(34, 34)
        Me.BTN_build_project.Text = "ToolStripButton6"
        Me.BTN_build_project.ToolTipText = "Build and package the project to a zip file"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ToolStrip3)
        Me.GroupBox1.Controls.Add(Me.TREEVIEW_imported_projects)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(489, 352)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Imported App Inventor Source"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BTN_delete_import_node, Me.BTN_use_source_as_project_template, Me.BTN_import_AI_source})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 17)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(483, 37)
        Me.ToolStrip3.TabIndex = 12
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'BTN_delete_import_node
        '
        Me.BTN_delete_import_node.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_delete_import_node.Enabled = False
        Me.BTN_delete_import_node.Image = My.Resources.Resources.Delete
        Me.BTN_delete_import_node.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_delete_import_node.Name = "BTN_delete_import_node"
        Me.BTN_delete_import_node.Size = New System.Drawing.Size(34, 34)
        Me.BTN_delete_import_node.ToolTipText = "Delete source from imported treeview below"
        '
        'BTN_use_source_as_project_template
        '
        Me.BTN_use_source_as_project_template.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_use_source_as_project_template.Enabled = False
        Me.BTN_use_source_as_project_template.Image = My.Resources.Resources.Add_template
        Me.BTN_use_source_as_project_template.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_use_source_as_project_template.Name = "BTN_use_source_as_project_template"
        Me.BTN_use_source_as_project_template.Size = New System.Drawing.Size(34, 34)
        Me.BTN_use_source_as_project_template.ToolTipText = "Use as new project template"
        '
        'BTN_import_AI_source
        '
        Me.BTN_import_AI_source.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_import_AI_source.Image = My.Resources.Resources.Import
        Me.BTN_import_AI_source.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_import_AI_source.Name = "BTN_import_AI_source"
        Me.BTN_import_AI_source.Size = New System.Drawing.Size(34, 34)
        Me.BTN_import_AI_source.Text = "ToolStripButton4"
        Me.BTN_import_AI_source.ToolTipText = "Import App Inventor Source (*.zip)"
        '
        'TREEVIEW_imported_projects
        '
        Me.TREEVIEW_imported_projects.AllowDrop = True
        Me.TREEVIEW_imported_projects.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TREEVIEW_imported_projects.Cursor = System.Windows.Forms.Cursors.Default
        Me.TREEVIEW_imported_projects.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TREEVIEW_imported_projects.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TREEVIEW_imported_projects.HideSelection = False
        Me.TREEVIEW_imported_projects.Location = New System.Drawing.Point(6, 55)
        Me.TREEVIEW_imported_projects.Name = "TREEVIEW_imported_projects"
        Me.TREEVIEW_imported_projects.ShowLines = False
        Me.TREEVIEW_imported_projects.Size = New System.Drawing.Size(477, 291)
        Me.TREEVIEW_imported_projects.TabIndex = 10
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label2.Location = New System.Drawing.Point(762, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 26)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Written By" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Jordan Blake" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LBL_software_version
        '
        Me.LBL_software_version.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBL_software_version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LBL_software_version.ForeColor = System.Drawing.Color.Black
        Me.LBL_software_version.Location = New System.Drawing.Point(678, 24)
        Me.LBL_software_version.Name = "LBL_software_version"
        Me.LBL_software_version.Size = New System.Drawing.Size(245, 16)
        Me.LBL_software_version.TabIndex = 45
        Me.LBL_software_version.Text = "(Software Version)"
        Me.LBL_software_version.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(676, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(245, 17)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "App Inventor Project Constructor"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.AI_merger_tool1
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(641, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 37)
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'BTN_help
        '
        Me.BTN_help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_help.BackgroundImage = My.Resources.Resources.GetHelp
        Me.BTN_help.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BTN_help.Location = New System.Drawing.Point(950, 5)
        Me.BTN_help.Name = "BTN_help"
        Me.BTN_help.Size = New System.Drawing.Size(59, 58)
        Me.BTN_help.TabIndex = 20
        Me.BTN_help.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 69)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1012, 352)
        Me.SplitContainer1.SplitterDistance = 519
        Me.SplitContainer1.TabIndex = 48
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BTN_mit_app_inventor2_link)
        Me.GroupBox3.Controls.Add(Me.BTN_mit_app_inventor_link)
        Me.GroupBox3.Controls.Add(Me.ToolStrip1)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(628, 58)
        Me.GroupBox3.TabIndex = 49
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "App Inventor project settings"
        '
        'BTN_mit_app_inventor2_link
        '
        Me.BTN_mit_app_inventor2_link.BackgroundImage = My.Resources.Resources.MIT_App_Inventor2
        Me.BTN_mit_app_inventor2_link.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BTN_mit_app_inventor2_link.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_mit_app_inventor2_link.ImageKey = "(none)"
        Me.BTN_mit_app_inventor2_link.Location = New System.Drawing.Point(497, 16)
        Me.BTN_mit_app_inventor2_link.Name = "BTN_mit_app_inventor2_link"
        Me.BTN_mit_app_inventor2_link.Size = New System.Drawing.Size(125, 38)
        Me.BTN_mit_app_inventor2_link.TabIndex = 58
        Me.BTN_mit_app_inventor2_link.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BTN_mit_app_inventor2_link.UseVisualStyleBackColor = True
        '
        'BTN_mit_app_inventor_link
        '
        Me.BTN_mit_app_inventor_link.BackgroundImage = My.Resources.Resources.MIT_App_Inventor
        Me.BTN_mit_app_inventor_link.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BTN_mit_app_inventor_link.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_mit_app_inventor_link.ImageKey = "(none)"
        Me.BTN_mit_app_inventor_link.Location = New System.Drawing.Point(366, 16)
        Me.BTN_mit_app_inventor_link.Name = "BTN_mit_app_inventor_link"
        Me.BTN_mit_app_inventor_link.Size = New System.Drawing.Size(125, 38)
        Me.BTN_mit_app_inventor_link.TabIndex = 57
        Me.BTN_mit_app_inventor_link.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BTN_mit_app_inventor_link.UseVisualStyleBackColor = True
        '
        'FRM_AI_merger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1026, 433)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.LBL_software_version)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BTN_help)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(995, 460)
        Me.Name = "FRM_AI_merger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AI Project Constructor "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTN_help, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
