<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class exportar_datos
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
        Me.mensaje = New System.Windows.Forms.Label
        Me.exportar = New System.Windows.Forms.Button
        Me.cerrar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mensaje
        '
        Me.mensaje.Location = New System.Drawing.Point(12, 12)
        Me.mensaje.Name = "mensaje"
        Me.mensaje.Size = New System.Drawing.Size(266, 36)
        Me.mensaje.TabIndex = 0
        Me.mensaje.Text = "Guarda los datos de la tabla en un archivo de texto."
        '
        'exportar
        '
        Me.exportar.Location = New System.Drawing.Point(122, 55)
        Me.exportar.Name = "exportar"
        Me.exportar.Size = New System.Drawing.Size(75, 23)
        Me.exportar.TabIndex = 1
        Me.exportar.Text = "Exportar"
        Me.exportar.UseVisualStyleBackColor = True
        '
        'cerrar
        '
        Me.cerrar.Location = New System.Drawing.Point(203, 55)
        Me.cerrar.Name = "cerrar"
        Me.cerrar.Size = New System.Drawing.Size(75, 23)
        Me.cerrar.TabIndex = 2
        Me.cerrar.Text = "Cerrar"
        Me.cerrar.UseVisualStyleBackColor = True
        '
        'exportar_datos
        '
        Me.AcceptButton = Me.exportar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cerrar
        Me.ClientSize = New System.Drawing.Size(290, 90)
        Me.Controls.Add(Me.cerrar)
        Me.Controls.Add(Me.exportar)
        Me.Controls.Add(Me.mensaje)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "exportar_datos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exportar datos"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mensaje As System.Windows.Forms.Label
    Friend WithEvents exportar As System.Windows.Forms.Button
    Friend WithEvents cerrar As System.Windows.Forms.Button
End Class
