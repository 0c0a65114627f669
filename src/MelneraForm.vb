' A partial Windows Forms window whose fields hold its menus, grids, text boxes, pictures and a
' background worker, plus two public hashtables other code can read or fill. The constructor
' builds the controls through InitializeComponent and then runs Form_Initialize_Renamed, in that
' fixed order. Dispose releases the components container before handing off to the base form, so
' the window's child components are cleaned up together with it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class MelneraForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Container for non-control components, released in Dispose; it can be Nothing, which is why
    ''' Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach with Handles clauses;
    ''' assigning a new object to such a field moves those handlers onto it.
    ''' </summary>
    Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuQuit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFile_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProperties As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnukN As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuKg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuUnits As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvBodySpec As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTBL As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTWL As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMDDL As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFRL As System.Windows.Forms.TextBox
    Friend WithEvents btnIniValNext As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvcDensity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvcCee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvcPhi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TutorialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents SPIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BodyNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TWDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TLDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BLDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents USSlopeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSSlopeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OffsetDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread, so that handler must not
    ''' touch controls directly; progress and completion events are the usual way back to the form.
    ''' </summary>
    Friend WithEvents bgAutoCAD As System.ComponentModel.BackgroundWorker
    Friend WithEvents pbCADLoading As System.Windows.Forms.PictureBox
    Dim AppPath As String
    Dim DongleKey As String = "YOUR_DONGLE_KEY"
    ''' <summary>
    ''' Declaring the Hashtable creates no instance, so it stays Nothing until some code assigns
    ''' one; keys and values are untyped Objects, so readers must cast.
    ''' </summary>
    Public htPolyArray As Hashtable
    Public htWaterLines As Hashtable

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs only after InitializeComponent returns, so it sees whatever state that call set up.
        Form_Initialize_Renamed()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True for an explicit Dispose call and False from finalization; other
        ' managed objects are released only in the True case.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Called whatever the value of Disposing, so the base form always releases its own
        ' resources.
        MyBase.Dispose(Disposing)
    End Sub
#End Region
End Class
