<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Video2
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Video2))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.borrar_todo = New System.Windows.Forms.Button
        Me.info = New System.Windows.Forms.Label
        Me.borrarfila = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.DataGrid = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.zoom = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.framme = New System.Windows.Forms.Label
        Me.nextWithClick = New System.Windows.Forms.CheckBox
        Me.tiempo = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.parar = New System.Windows.Forms.Button
        Me.play = New System.Windows.Forms.Button
        Me.anterior = New System.Windows.Forms.Button
        Me.siguiente = New System.Windows.Forms.Button
        Me.paso = New System.Windows.Forms.NumericUpDown
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.comun = New System.Windows.Forms.RadioButton
        Me.AltaVelocidad = New System.Windows.Forms.RadioButton
        Me.FPStxt = New System.Windows.Forms.TextBox
        Me.FPSlabel = New System.Windows.Forms.Label
        Me.FPSbtn = New System.Windows.Forms.Button
        Me.videoInfo = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.qt3 = New AxQTOControlLib.AxQTControl
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.GuardarImagen = New System.Windows.Forms.SaveFileDialog
        Me.qt2 = New AxQTOControlLib.AxQTControl
        Me.Button7 = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.zgX = New ZedGraph.ZedGraphControl
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.zgY = New ZedGraph.ZedGraphControl
        Me.zgXY = New ZedGraph.ZedGraphControl
        Me.pb = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.paso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.qt3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.qt2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.borrar_todo)
        Me.GroupBox1.Controls.Add(Me.info)
        Me.GroupBox1.Controls.Add(Me.borrarfila)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.DataGrid)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(246, 339)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos"
        '
        'borrar_todo
        '
        Me.borrar_todo.Location = New System.Drawing.Point(91, 287)
        Me.borrar_todo.Name = "borrar_todo"
        Me.borrar_todo.Size = New System.Drawing.Size(75, 23)
        Me.borrar_todo.TabIndex = 20
        Me.borrar_todo.Text = "Borrar Todo"
        Me.borrar_todo.UseVisualStyleBackColor = True
        '
        'info
        '
        Me.info.AutoSize = True
        Me.info.Location = New System.Drawing.Point(11, 318)
        Me.info.Name = "info"
        Me.info.Size = New System.Drawing.Size(93, 13)
        Me.info.TabIndex = 19
        Me.info.Text = "Total de puntos: 0"
        '
        'borrarfila
        '
        Me.borrarfila.Location = New System.Drawing.Point(9, 287)
        Me.borrarfila.Name = "borrarfila"
        Me.borrarfila.Size = New System.Drawing.Size(75, 23)
        Me.borrarfila.TabIndex = 17
        Me.borrarfila.Text = "Borrar Fila"
        Me.borrarfila.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(171, 287)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(66, 23)
        Me.Button4.TabIndex = 18
        Me.Button4.Text = "Exportar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Location = New System.Drawing.Point(9, 19)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.ReadOnly = True
        Me.DataGrid.Size = New System.Drawing.Size(227, 259)
        Me.DataGrid.TabIndex = 12
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.zoom)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.framme)
        Me.GroupBox2.Controls.Add(Me.nextWithClick)
        Me.GroupBox2.Controls.Add(Me.tiempo)
        Me.GroupBox2.Controls.Add(Me.TrackBar1)
        Me.GroupBox2.Controls.Add(Me.parar)
        Me.GroupBox2.Controls.Add(Me.play)
        Me.GroupBox2.Controls.Add(Me.anterior)
        Me.GroupBox2.Controls.Add(Me.siguiente)
        Me.GroupBox2.Controls.Add(Me.paso)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(463, 91)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Controles de Video"
        '
        'zoom
        '
        Me.zoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.zoom.FormattingEnabled = True
        Me.zoom.Items.AddRange(New Object() {"10%", "25%", "50%", "75%", "100%", "150%", "200%"})
        Me.zoom.Location = New System.Drawing.Point(335, 44)
        Me.zoom.Name = "zoom"
        Me.zoom.Size = New System.Drawing.Size(79, 21)
        Me.zoom.TabIndex = 38
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(300, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Zoom:"
        '
        'framme
        '
        Me.framme.AutoSize = True
        Me.framme.Location = New System.Drawing.Point(124, 68)
        Me.framme.Name = "framme"
        Me.framme.Size = New System.Drawing.Size(31, 13)
        Me.framme.TabIndex = 16
        Me.framme.Text = "--------"
        '
        'nextWithClick
        '
        Me.nextWithClick.AutoSize = True
        Me.nextWithClick.Checked = True
        Me.nextWithClick.CheckState = System.Windows.Forms.CheckState.Checked
        Me.nextWithClick.Location = New System.Drawing.Point(287, 68)
        Me.nextWithClick.Name = "nextWithClick"
        Me.nextWithClick.Size = New System.Drawing.Size(111, 17)
        Me.nextWithClick.TabIndex = 25
        Me.nextWithClick.Text = "Avanzar con click"
        Me.nextWithClick.UseVisualStyleBackColor = True
        '
        'tiempo
        '
        Me.tiempo.AutoSize = True
        Me.tiempo.Location = New System.Drawing.Point(178, 24)
        Me.tiempo.Name = "tiempo"
        Me.tiempo.Size = New System.Drawing.Size(49, 13)
        Me.tiempo.TabIndex = 24
        Me.tiempo.Text = "00:00:00"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(16, 44)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(265, 45)
        Me.TrackBar1.TabIndex = 24
        Me.TrackBar1.TickFrequency = 0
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
        'play
        '
        Me.play.Location = New System.Drawing.Point(16, 19)
        Me.play.Name = "play"
        Me.play.Size = New System.Drawing.Size(75, 23)
        Me.play.TabIndex = 13
        Me.play.Text = "Play >>"
        Me.play.UseVisualStyleBackColor = True
        '
        'anterior
        '
        Me.anterior.Location = New System.Drawing.Point(283, 16)
        Me.anterior.Name = "anterior"
        Me.anterior.Size = New System.Drawing.Size(45, 23)
        Me.anterior.TabIndex = 19
        Me.anterior.Text = "<<"
        Me.anterior.UseVisualStyleBackColor = True
        '
        'siguiente
        '
        Me.siguiente.Location = New System.Drawing.Point(403, 16)
        Me.siguiente.Name = "siguiente"
        Me.siguiente.Size = New System.Drawing.Size(45, 23)
        Me.siguiente.TabIndex = 18
        Me.siguiente.Text = ">>"
        Me.siguiente.UseVisualStyleBackColor = True
        '
        'paso
        '
        Me.paso.Location = New System.Drawing.Point(334, 17)
        Me.paso.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.paso.Name = "paso"
        Me.paso.Size = New System.Drawing.Size(63, 20)
        Me.paso.TabIndex = 17
        Me.paso.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(184, 122)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(100, 122)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 27
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(19, 122)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'comun
        '
        Me.comun.AutoSize = True
        Me.comun.Checked = True
        Me.comun.Location = New System.Drawing.Point(6, 16)
        Me.comun.Name = "comun"
        Me.comun.Size = New System.Drawing.Size(88, 17)
        Me.comun.TabIndex = 25
        Me.comun.TabStop = True
        Me.comun.Text = "Video Comun"
        Me.comun.UseVisualStyleBackColor = True
        '
        'AltaVelocidad
        '
        Me.AltaVelocidad.AutoSize = True
        Me.AltaVelocidad.Location = New System.Drawing.Point(100, 16)
        Me.AltaVelocidad.Name = "AltaVelocidad"
        Me.AltaVelocidad.Size = New System.Drawing.Size(138, 17)
        Me.AltaVelocidad.TabIndex = 26
        Me.AltaVelocidad.Text = "Video de Alta Velocidad"
        Me.AltaVelocidad.UseVisualStyleBackColor = True
        '
        'FPStxt
        '
        Me.FPStxt.Enabled = False
        Me.FPStxt.Location = New System.Drawing.Point(80, 42)
        Me.FPStxt.Name = "FPStxt"
        Me.FPStxt.Size = New System.Drawing.Size(54, 20)
        Me.FPStxt.TabIndex = 27
        '
        'FPSlabel
        '
        Me.FPSlabel.AutoSize = True
        Me.FPSlabel.Enabled = False
        Me.FPSlabel.Location = New System.Drawing.Point(46, 45)
        Me.FPSlabel.Name = "FPSlabel"
        Me.FPSlabel.Size = New System.Drawing.Size(36, 13)
        Me.FPSlabel.TabIndex = 28
        Me.FPSlabel.Text = "FPS ="
        '
        'FPSbtn
        '
        Me.FPSbtn.Enabled = False
        Me.FPSbtn.Location = New System.Drawing.Point(138, 40)
        Me.FPSbtn.Name = "FPSbtn"
        Me.FPSbtn.Size = New System.Drawing.Size(54, 23)
        Me.FPSbtn.TabIndex = 29
        Me.FPSbtn.Text = "Aplicar"
        Me.FPSbtn.UseVisualStyleBackColor = True
        '
        'videoInfo
        '
        Me.videoInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.videoInfo.Location = New System.Drawing.Point(6, 17)
        Me.videoInfo.Multiline = True
        Me.videoInfo.Name = "videoInfo"
        Me.videoInfo.ReadOnly = True
        Me.videoInfo.Size = New System.Drawing.Size(174, 65)
        Me.videoInfo.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.videoInfo)
        Me.GroupBox3.Controls.Add(Me.qt3)
        Me.GroupBox3.Location = New System.Drawing.Point(472, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(186, 89)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Video Info"
        '
        'qt3
        '
        Me.qt3.Enabled = True
        Me.qt3.Location = New System.Drawing.Point(-1, 24)
        Me.qt3.Name = "qt3"
        Me.qt3.OcxState = CType(resources.GetObject("qt3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.qt3.Size = New System.Drawing.Size(192, 192)
        Me.qt3.TabIndex = 33
        Me.qt3.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.AltaVelocidad)
        Me.GroupBox4.Controls.Add(Me.FPSbtn)
        Me.GroupBox4.Controls.Add(Me.FPStxt)
        Me.GroupBox4.Controls.Add(Me.comun)
        Me.GroupBox4.Controls.Add(Me.FPSlabel)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 351)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(246, 69)
        Me.GroupBox4.TabIndex = 30
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Configuracion de Video"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button6)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 428)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(246, 44)
        Me.GroupBox5.TabIndex = 31
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Opciones de Exportacion"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(126, 17)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(116, 23)
        Me.Button6.TabIndex = 31
        Me.Button6.Text = "Exportar Video"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(6, 17)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(116, 23)
        Me.Button5.TabIndex = 30
        Me.Button5.Text = "Exportar Frame"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'qt2
        '
        Me.qt2.Enabled = True
        Me.qt2.Location = New System.Drawing.Point(3, 103)
        Me.qt2.Name = "qt2"
        Me.qt2.OcxState = CType(resources.GetObject("qt2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.qt2.Size = New System.Drawing.Size(655, 494)
        Me.qt2.TabIndex = 0
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(583, 97)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 34
        Me.Button7.Text = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel1MinSize = 360
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.AutoScrollMargin = New System.Drawing.Size(10, 10)
        Me.SplitContainer1.Panel2.AutoScrollMinSize = New System.Drawing.Size(10, 10)
        Me.SplitContainer1.Panel2.Controls.Add(Me.qt2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1031, 704)
        Me.SplitContainer1.SplitterDistance = 360
        Me.SplitContainer1.TabIndex = 35
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(360, 704)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(352, 678)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Datos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(352, 678)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Gráficos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.zgX)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(346, 672)
        Me.SplitContainer2.SplitterDistance = 222
        Me.SplitContainer2.SplitterWidth = 3
        Me.SplitContainer2.TabIndex = 0
        '
        'zgX
        '
        Me.zgX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.zgX.IsShowPointValues = True
        Me.zgX.Location = New System.Drawing.Point(0, 0)
        Me.zgX.Name = "zgX"
        Me.zgX.ScrollGrace = 0
        Me.zgX.ScrollMaxX = 0
        Me.zgX.ScrollMaxY = 0
        Me.zgX.ScrollMaxY2 = 0
        Me.zgX.ScrollMinX = 0
        Me.zgX.ScrollMinY = 0
        Me.zgX.ScrollMinY2 = 0
        Me.zgX.Size = New System.Drawing.Size(346, 222)
        Me.zgX.TabIndex = 37
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.zgY)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.zgXY)
        Me.SplitContainer3.Size = New System.Drawing.Size(346, 447)
        Me.SplitContainer3.SplitterDistance = 222
        Me.SplitContainer3.SplitterWidth = 3
        Me.SplitContainer3.TabIndex = 0
        '
        'zgY
        '
        Me.zgY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.zgY.Location = New System.Drawing.Point(0, 0)
        Me.zgY.Name = "zgY"
        Me.zgY.ScrollGrace = 0
        Me.zgY.ScrollMaxX = 0
        Me.zgY.ScrollMaxY = 0
        Me.zgY.ScrollMaxY2 = 0
        Me.zgY.ScrollMinX = 0
        Me.zgY.ScrollMinY = 0
        Me.zgY.ScrollMinY2 = 0
        Me.zgY.Size = New System.Drawing.Size(346, 222)
        Me.zgY.TabIndex = 39
        '
        'zgXY
        '
        Me.zgXY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.zgXY.Location = New System.Drawing.Point(0, 0)
        Me.zgXY.Name = "zgXY"
        Me.zgXY.ScrollGrace = 0
        Me.zgXY.ScrollMaxX = 0
        Me.zgXY.ScrollMaxY = 0
        Me.zgXY.ScrollMaxY2 = 0
        Me.zgXY.ScrollMinX = 0
        Me.zgXY.ScrollMinY = 0
        Me.zgXY.ScrollMinY2 = 0
        Me.zgXY.Size = New System.Drawing.Size(346, 222)
        Me.zgXY.TabIndex = 41
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.SystemColors.Control
        Me.pb.Location = New System.Drawing.Point(69, 216)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(189, 121)
        Me.pb.TabIndex = 32
        Me.pb.TabStop = False
        '
        'Video2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1031, 704)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Video2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Video2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.paso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.qt3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.qt2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents info As System.Windows.Forms.Label
    Friend WithEvents borrarfila As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents parar As System.Windows.Forms.Button
    Friend WithEvents play As System.Windows.Forms.Button
    Friend WithEvents anterior As System.Windows.Forms.Button
    Friend WithEvents framme As System.Windows.Forms.Label
    Friend WithEvents siguiente As System.Windows.Forms.Button
    Friend WithEvents paso As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents tiempo As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents nextWithClick As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents comun As System.Windows.Forms.RadioButton
    Friend WithEvents AltaVelocidad As System.Windows.Forms.RadioButton
    Friend WithEvents FPStxt As System.Windows.Forms.TextBox
    Friend WithEvents FPSlabel As System.Windows.Forms.Label
    Friend WithEvents FPSbtn As System.Windows.Forms.Button
    Friend WithEvents videoInfo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents zoom As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents borrar_todo As System.Windows.Forms.Button
    Friend WithEvents GuardarImagen As System.Windows.Forms.SaveFileDialog
    Friend WithEvents qt2 As AxQTOControlLib.AxQTControl
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents qt3 As AxQTOControlLib.AxQTControl
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents zgX As ZedGraph.ZedGraphControl
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents zgY As ZedGraph.ZedGraphControl
    Friend WithEvents zgXY As ZedGraph.ZedGraphControl
End Class
