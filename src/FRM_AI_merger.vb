' Partial designer form class that holds the form's menu item and button fields, component
' cleanup, and the settings for a password-protected Jet database under the user's Personal
' folder. Field initializers run in declaration order, so the app directory is built first, then
' the database path inside its assets folder, then the connection string that uses both.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_AI_merger
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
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

    Friend WithEvents BTN_screen_background_colour11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_screen_background_colour14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_mit_app_inventor2_link As System.Windows.Forms.Button

    Private mscreen_index As Int32 'used to determine which screen is targeted when searching for blocks
    Private mapp_directory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\AI merge projects"
    Private mapp_database = mapp_directory & "\assets\AI_Source_databasev2"
    Private mdatabase_password = "<database-password>"
    ''' <summary>
    ''' Moving this line above the path and password fields would build the connection string from
    ''' Nothing values.
    ''' </summary>
    Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mapp_database & ";Jet OLEDB:Database Password=" & mdatabase_password)
    Dim com As OleDb.OleDbCommand = Nothing
    Private msource_treeview = ""

    ''' <summary>
    ''' Field initializers, including the connection, have already run before InitializeComponent
    ''' creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
