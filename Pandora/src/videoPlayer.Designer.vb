<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class videoPlayer
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tiempo = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.play = New System.Windows.Forms.Button()
        Me.PB = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tiempo
        '
        Me.tiempo.AutoSize = True
        Me.tiempo.Location = New System.Drawing.Point(17, 44)
        Me.tiempo.Name = "tiempo"
        Me.tiempo.Size = New System.Drawing.Size(49, 13)
        Me.tiempo.TabIndex = 30
        Me.tiempo.Text = "00:00:00"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(87, 12)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(296, 45)
        Me.TrackBar1.TabIndex = 29
        Me.TrackBar1.TickFrequency = 0
        '
        'play
        '
        Me.play.Location = New System.Drawing.Point(6, 17)
        Me.play.Name = "play"
        Me.play.Size = New System.Drawing.Size(75, 23)
        Me.play.TabIndex = 28
        Me.play.Text = "Play >>"
        Me.play.UseVisualStyleBackColor = True
        '
        'PB
        '
        Me.PB.Location = New System.Drawing.Point(6, 72)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(726, 443)
        Me.PB.TabIndex = 31
        Me.PB.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(551, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "ABRIR"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'videoPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 527)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PB)
        Me.Controls.Add(Me.tiempo)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.play)
        Me.Name = "videoPlayer"
        Me.Text = "videoPlayer"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tiempo As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents play As System.Windows.Forms.Button
    Friend WithEvents PB As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
