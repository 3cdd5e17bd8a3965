<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VideoTracking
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VideoTracking))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tiempo = New System.Windows.Forms.Label
        Me.framme = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.play = New System.Windows.Forms.Button
        Me.qt2 = New AxQTOControlLib.AxQTControl
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.getFrame = New System.Windows.Forms.Button
        Me.pb = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.aplicarThresh = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RangoColores = New System.Windows.Forms.Label
        Me.pb2 = New AForge.Controls.PictureBox
        Me.GroupBox2.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tiempo)
        Me.GroupBox2.Controls.Add(Me.framme)
        Me.GroupBox2.Controls.Add(Me.TrackBar1)
        Me.GroupBox2.Controls.Add(Me.play)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 373)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(399, 64)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Controles de Video"
        '
        'tiempo
        '
        Me.tiempo.AutoSize = True
        Me.tiempo.Location = New System.Drawing.Point(27, 46)
        Me.tiempo.Name = "tiempo"
        Me.tiempo.Size = New System.Drawing.Size(49, 13)
        Me.tiempo.TabIndex = 27
        Me.tiempo.Text = "00:00:00"
        '
        'framme
        '
        Me.framme.AutoSize = True
        Me.framme.Location = New System.Drawing.Point(190, 39)
        Me.framme.Name = "framme"
        Me.framme.Size = New System.Drawing.Size(31, 13)
        Me.framme.TabIndex = 16
        Me.framme.Text = "--------"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(97, 14)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(296, 45)
        Me.TrackBar1.TabIndex = 24
        Me.TrackBar1.TickFrequency = 0
        '
        'play
        '
        Me.play.Location = New System.Drawing.Point(16, 19)
        Me.play.Name = "play"
        Me.play.Size = New System.Drawing.Size(75, 23)
        Me.play.TabIndex = 13
        Me.play.Text = "Play >>"
        Me.play.UseVisualStyleBackColor = True
        '
        'qt2
        '
        Me.qt2.Enabled = True
        Me.qt2.Location = New System.Drawing.Point(12, 26)
        Me.qt2.Name = "qt2"
        Me.qt2.OcxState = CType(resources.GetObject("qt2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.qt2.Size = New System.Drawing.Size(400, 340)
        Me.qt2.TabIndex = 24
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(398, 15)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Paso 1 - Elija un frame donde aparezca claramente el objeto a trackear."
        '
        'getFrame
        '
        Me.getFrame.Location = New System.Drawing.Point(418, 175)
        Me.getFrame.Name = "getFrame"
        Me.getFrame.Size = New System.Drawing.Size(33, 23)
        Me.getFrame.TabIndex = 27
        Me.getFrame.Text = ">>>"
        Me.getFrame.UseVisualStyleBackColor = True
        '
        'pb
        '
        Me.pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb.Cursor = System.Windows.Forms.Cursors.Cross
        Me.pb.Location = New System.Drawing.Point(457, 25)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(400, 340)
        Me.pb.TabIndex = 28
        Me.pb.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(454, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(266, 15)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Paso 2 - Selecciona la zona de color del objeto."
        '
        'aplicarThresh
        '
        Me.aplicarThresh.Location = New System.Drawing.Point(863, 175)
        Me.aplicarThresh.Name = "aplicarThresh"
        Me.aplicarThresh.Size = New System.Drawing.Size(33, 23)
        Me.aplicarThresh.TabIndex = 32
        Me.aplicarThresh.Text = ">>>"
        Me.aplicarThresh.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(899, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(275, 15)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Paso 3 - Confirme que el objeto está bien filtrado."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RangoColores)
        Me.GroupBox1.Location = New System.Drawing.Point(458, 374)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(399, 64)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Información del objeto seleccionado"
        '
        'RangoColores
        '
        Me.RangoColores.AutoSize = True
        Me.RangoColores.Location = New System.Drawing.Point(6, 28)
        Me.RangoColores.Name = "RangoColores"
        Me.RangoColores.Size = New System.Drawing.Size(31, 13)
        Me.RangoColores.TabIndex = 28
        Me.RangoColores.Text = "--------"
        '
        'pb2
        '
        Me.pb2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb2.Cursor = System.Windows.Forms.Cursors.Cross
        Me.pb2.Image = Nothing
        Me.pb2.Location = New System.Drawing.Point(902, 25)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(400, 340)
        Me.pb2.TabIndex = 35
        Me.pb2.TabStop = False
        '
        'VideoTracking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1327, 452)
        Me.Controls.Add(Me.pb2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.aplicarThresh)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.getFrame)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.qt2)
        Me.Name = "VideoTracking"
        Me.Text = "Video Tracking"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents framme As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents play As System.Windows.Forms.Button
    Friend WithEvents qt2 As AxQTOControlLib.AxQTControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tiempo As System.Windows.Forms.Label
    Friend WithEvents getFrame As System.Windows.Forms.Button
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents aplicarThresh As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RangoColores As System.Windows.Forms.Label
    Friend WithEvents pb2 As AForge.Controls.PictureBox
End Class
