<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_help
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LBL_software_version = New System.Windows.Forms.Label()
        Me.LBL_help_text = New System.Windows.Forms.Label()
        Me.CHK_show_help = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(12, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(460, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "App Inventor Project Constructor"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LBL_software_version
        '
        Me.LBL_software_version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LBL_software_version.Location = New System.Drawing.Point(12, 28)
        Me.LBL_software_version.Name = "LBL_software_version"
        Me.LBL_software_version.Size = New System.Drawing.Size(460, 16)
        Me.LBL_software_version.TabIndex = 1
        Me.LBL_software_version.Text = "(Software Version)"
        Me.LBL_software_version.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LBL_help_text
        '
        Me.LBL_help_text.Location = New System.Drawing.Point(12, 54)
        Me.LBL_help_text.Name = "LBL_help_text"
        Me.LBL_help_text.Size = New System.Drawing.Size(460, 230)
        Me.LBL_help_text.TabIndex = 2
        Me.LBL_help_text.Text = "1. Import an App Inventor source zip with the import button of the imported projects. " & _
            "Each project is listed with its screens and the code that they hold." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "2. Start a new project, or select an imported project and use it as the template of the new one." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "3. Drag imported screens onto the new project's screens. A screen made from two or more sources has their components renamed NC1_, NC2_ and so on." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "4. Name the project and its screens (letters, digits and _, starting with a letter), and set each screen's orientation and background colour." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "5. Build the project: its source zip is saved in the folder 'AI merge projects' of your documents, ready to be imported into App Inventor."
        '
        'CHK_show_help
        '
        Me.CHK_show_help.AutoSize = True
        Me.CHK_show_help.Location = New System.Drawing.Point(12, 292)
        Me.CHK_show_help.Name = "CHK_show_help"
        Me.CHK_show_help.Size = New System.Drawing.Size(220, 17)
        Me.CHK_show_help.TabIndex = 3
        Me.CHK_show_help.Text = "Show this help when the program starts"
        Me.CHK_show_help.UseVisualStyleBackColor = True
        '
        'FRM_help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 321)
        Me.Controls.Add(Me.CHK_show_help)
        Me.Controls.Add(Me.LBL_help_text)
        Me.Controls.Add(Me.LBL_software_version)
        Me.Controls.Add(Me.Label10)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FRM_help"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LBL_software_version As System.Windows.Forms.Label
    Friend WithEvents LBL_help_text As System.Windows.Forms.Label
    Friend WithEvents CHK_show_help As System.Windows.Forms.CheckBox
End Class
