<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.titulo = New System.Windows.Forms.Label
        Me.version = New System.Windows.Forms.Label
        Me.copyright = New System.Windows.Forms.Label
        Me.aceptar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'titulo
        '
        Me.titulo.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.titulo.Location = New System.Drawing.Point(12, 12)
        Me.titulo.Name = "titulo"
        Me.titulo.Size = New System.Drawing.Size(296, 30)
        Me.titulo.TabIndex = 0
        Me.titulo.Text = "Pandora"
        '
        'version
        '
        Me.version.Location = New System.Drawing.Point(12, 50)
        Me.version.Name = "version"
        Me.version.Size = New System.Drawing.Size(296, 20)
        Me.version.TabIndex = 1
        Me.version.Text = "Versión"
        '
        'copyright
        '
        Me.copyright.Location = New System.Drawing.Point(12, 75)
        Me.copyright.Name = "copyright"
        Me.copyright.Size = New System.Drawing.Size(296, 20)
        Me.copyright.TabIndex = 2
        Me.copyright.Text = "Copyright"
        '
        'aceptar
        '
        Me.aceptar.Location = New System.Drawing.Point(233, 110)
        Me.aceptar.Name = "aceptar"
        Me.aceptar.Size = New System.Drawing.Size(75, 23)
        Me.aceptar.TabIndex = 3
        Me.aceptar.Text = "Aceptar"
        Me.aceptar.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.AcceptButton = Me.aceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.aceptar
        Me.ClientSize = New System.Drawing.Size(320, 145)
        Me.Controls.Add(Me.aceptar)
        Me.Controls.Add(Me.copyright)
        Me.Controls.Add(Me.version)
        Me.Controls.Add(Me.titulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sobre Pandora"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents titulo As System.Windows.Forms.Label
    Friend WithEvents version As System.Windows.Forms.Label
    Friend WithEvents copyright As System.Windows.Forms.Label
    Friend WithEvents aceptar As System.Windows.Forms.Button
End Class
