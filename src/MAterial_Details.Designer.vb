<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAterial_Details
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
        Me.components = New System.ComponentModel.Container
        Me.MaterialsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Material = New Material
        CType(Me.MaterialsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Material, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaterialsBindingSource
        '
        Me.MaterialsBindingSource.DataMember = "Materials"
        Me.MaterialsBindingSource.DataSource = Me.Material
        '
        'Material
        '
        Me.Material.DataSetName = "Material"
        Me.Material.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'MAterial_Details
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(264, 156)
        Me.Name = "MAterial_Details"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Material Details"
        CType(Me.MaterialsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Material, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Material As SlopeAnaly.Material
    Friend WithEvents MaterialsBindingSource As System.Windows.Forms.BindingSource

End Class
