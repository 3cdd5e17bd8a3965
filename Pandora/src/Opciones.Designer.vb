<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opciones
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Opciones))
        Me.guardar = New System.Windows.Forms.Button
        Me.intentarqt = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'guardar
        '
        Me.guardar.Enabled = False
        Me.guardar.Location = New System.Drawing.Point(98, 55)
        Me.guardar.Name = "guardar"
        Me.guardar.Size = New System.Drawing.Size(75, 23)
        Me.guardar.TabIndex = 0
        Me.guardar.Text = "Guardar"
        Me.guardar.UseVisualStyleBackColor = True
        '
        'intentarqt
        '
        Me.intentarqt.AutoSize = True
        Me.intentarqt.Checked = True
        Me.intentarqt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.intentarqt.Location = New System.Drawing.Point(12, 18)
        Me.intentarqt.Name = "intentarqt"
        Me.intentarqt.Size = New System.Drawing.Size(237, 17)
        Me.intentarqt.TabIndex = 1
        Me.intentarqt.Text = "Intentar abrir los videos MOV con QuickTime"
        Me.intentarqt.UseVisualStyleBackColor = True
        '
        'Opciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(287, 90)
        Me.Controls.Add(Me.intentarqt)
        Me.Controls.Add(Me.guardar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Opciones"
        Me.Text = "Opciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents guardar As System.Windows.Forms.Button
    Friend WithEvents intentarqt As System.Windows.Forms.CheckBox
End Class
