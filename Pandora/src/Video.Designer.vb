<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Video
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Video))
        Me.DataGrid = New System.Windows.Forms.DataGridView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.play = New System.Windows.Forms.Button
        Me.parar = New System.Windows.Forms.Button
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.tiempo = New System.Windows.Forms.Label
        Me.paso = New System.Windows.Forms.NumericUpDown
        Me.siguiente = New System.Windows.Forms.Button
        Me.anterior = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.info = New System.Windows.Forms.Label
        Me.borrarfila = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.nextWithClick = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.wmp = New AxWMPLib.AxWindowsMediaPlayer
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.paso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.wmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Location = New System.Drawing.Point(9, 19)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.ReadOnly = True
        Me.DataGrid.Size = New System.Drawing.Size(227, 386)
        Me.DataGrid.TabIndex = 12
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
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
        'parar
        '
        Me.parar.Location = New System.Drawing.Point(97, 19)
        Me.parar.Name = "parar"
        Me.parar.Size = New System.Drawing.Size(75, 23)
        Me.parar.TabIndex = 14
        Me.parar.Text = "Stop"
        Me.parar.UseVisualStyleBackColor = True
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(7, 74)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(410, 45)
        Me.TrackBar1.TabIndex = 15
        Me.TrackBar1.TickFrequency = 0
        '
        'tiempo
        '
        Me.tiempo.AutoSize = True
        Me.tiempo.Location = New System.Drawing.Point(178, 24)
        Me.tiempo.Name = "tiempo"
        Me.tiempo.Size = New System.Drawing.Size(49, 13)
        Me.tiempo.TabIndex = 16
        Me.tiempo.Text = "00:00:00"
        '
        'paso
        '
        Me.paso.Location = New System.Drawing.Point(67, 48)
        Me.paso.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.paso.Name = "paso"
        Me.paso.Size = New System.Drawing.Size(63, 20)
        Me.paso.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.paso, "Tiempo de avanze en milisegundos")
        Me.paso.Value = New Decimal(New Integer() {33, 0, 0, 0})
        '
        'siguiente
        '
        Me.siguiente.Location = New System.Drawing.Point(136, 45)
        Me.siguiente.Name = "siguiente"
        Me.siguiente.Size = New System.Drawing.Size(45, 23)
        Me.siguiente.TabIndex = 18
        Me.siguiente.Text = ">>"
        Me.siguiente.UseVisualStyleBackColor = True
        '
        'anterior
        '
        Me.anterior.Location = New System.Drawing.Point(16, 45)
        Me.anterior.Name = "anterior"
        Me.anterior.Size = New System.Drawing.Size(45, 23)
        Me.anterior.TabIndex = 19
        Me.anterior.Text = "<<"
        Me.anterior.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.info)
        Me.GroupBox1.Controls.Add(Me.borrarfila)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.DataGrid)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(246, 469)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos"
        '
        'info
        '
        Me.info.AutoSize = True
        Me.info.Location = New System.Drawing.Point(66, 446)
        Me.info.Name = "info"
        Me.info.Size = New System.Drawing.Size(93, 13)
        Me.info.TabIndex = 19
        Me.info.Text = "Total de puntos: 0"
        '
        'borrarfila
        '
        Me.borrarfila.Location = New System.Drawing.Point(33, 411)
        Me.borrarfila.Name = "borrarfila"
        Me.borrarfila.Size = New System.Drawing.Size(75, 23)
        Me.borrarfila.TabIndex = 17
        Me.borrarfila.Text = "Borrar Fila"
        Me.borrarfila.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(114, 411)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 23)
        Me.Button4.TabIndex = 18
        Me.Button4.Text = "Exportar datos"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nextWithClick)
        Me.GroupBox2.Controls.Add(Me.parar)
        Me.GroupBox2.Controls.Add(Me.play)
        Me.GroupBox2.Controls.Add(Me.TrackBar1)
        Me.GroupBox2.Controls.Add(Me.anterior)
        Me.GroupBox2.Controls.Add(Me.tiempo)
        Me.GroupBox2.Controls.Add(Me.siguiente)
        Me.GroupBox2.Controls.Add(Me.paso)
        Me.GroupBox2.Location = New System.Drawing.Point(264, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(459, 124)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Controles de Video"
        '
        'nextWithClick
        '
        Me.nextWithClick.AutoSize = True
        Me.nextWithClick.Checked = True
        Me.nextWithClick.CheckState = System.Windows.Forms.CheckState.Checked
        Me.nextWithClick.Location = New System.Drawing.Point(342, 25)
        Me.nextWithClick.Name = "nextWithClick"
        Me.nextWithClick.Size = New System.Drawing.Size(111, 17)
        Me.nextWithClick.TabIndex = 26
        Me.nextWithClick.Text = "Avanzar con click"
        Me.nextWithClick.UseVisualStyleBackColor = True
        '
        'wmp
        '
        Me.wmp.Enabled = True
        Me.wmp.Location = New System.Drawing.Point(264, 142)
        Me.wmp.Name = "wmp"
        Me.wmp.OcxState = CType(resources.GetObject("wmp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmp.Size = New System.Drawing.Size(459, 332)
        Me.wmp.TabIndex = 20
        Me.wmp.UseWaitCursor = True
        '
        'Video
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(760, 504)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.wmp)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Video"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Video"
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.paso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.wmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents wmp As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents play As System.Windows.Forms.Button
    Friend WithEvents parar As System.Windows.Forms.Button
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents tiempo As System.Windows.Forms.Label
    Friend WithEvents paso As System.Windows.Forms.NumericUpDown
    Friend WithEvents siguiente As System.Windows.Forms.Button
    Friend WithEvents anterior As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents info As System.Windows.Forms.Label
    Friend WithEvents borrarfila As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents nextWithClick As System.Windows.Forms.CheckBox
End Class
