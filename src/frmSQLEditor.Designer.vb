<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSQLEditor
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents UcsqlEditor1 As Agora.Serduct.SQL.UCSQLEditor
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.SuspendLayout()
        '
        'UcsqlEditor1
        '
        Me.UcsqlEditor1 = New Agora.Serduct.SQL.UCSQLEditor(clsCommon)
        Me.UcsqlEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcsqlEditor1.Location = New System.Drawing.Point(0, 0)
        Me.UcsqlEditor1.Name = "UcsqlEditor1"
        Me.UcsqlEditor1.Size = New System.Drawing.Size(705, 697)
        Me.UcsqlEditor1.TabIndex = 2
        '
        'frmSQLEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 697)
        Me.Controls.Add(Me.UcsqlEditor1)
        Me.Name = "frmSQLEditor"
        Me.Text = "frmSQLEditor"
        Me.ResumeLayout(False)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)

    End Sub

#End Region

End Class
