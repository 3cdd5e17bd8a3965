<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Imagen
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
        Me.components = New System.ComponentModel.Container()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.info = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.borrarfila = New System.Windows.Forms.Button()
        Me.tamanio_selected = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CambiarColor = New System.Windows.Forms.Button()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.delAll = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.mostrarEjes = New System.Windows.Forms.CheckBox()
        Me.grosor_linea = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.colorEjes = New System.Windows.Forms.Button()
        Me.ejes = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.definirOrigen = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.unidadY = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.escala = New System.Windows.Forms.Label()
        Me.unidadX = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DY = New System.Windows.Forms.TextBox()
        Me.DX = New System.Windows.Forms.TextBox()
        Me.cambiar = New System.Windows.Forms.RadioButton()
        Me.defecto = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mensaje1 = New System.Windows.Forms.Label()
        Me.guardar_imagen = New System.Windows.Forms.Button()
        Me.GuardarImagen = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LoadDatos = New System.Windows.Forms.Button()
        Me.panelinfo = New System.Windows.Forms.GroupBox()
        Me.imagenInfo = New System.Windows.Forms.TextBox()
        Me.zoomTB = New System.Windows.Forms.TrackBar()
        Me.zoomValue = New System.Windows.Forms.Label()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelinfo.SuspendLayout()
        CType(Me.zoomTB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Location = New System.Drawing.Point(6, 6)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.ReadOnly = True
        Me.DataGrid.Size = New System.Drawing.Size(180, 386)
        Me.DataGrid.TabIndex = 12
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'info
        '
        Me.info.AutoSize = True
        Me.info.Location = New System.Drawing.Point(6, 432)
        Me.info.Name = "info"
        Me.info.Size = New System.Drawing.Size(40, 13)
        Me.info.TabIndex = 16
        Me.info.Text = "Filas: 0"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(92, 398)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 23)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "Exportar datos"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'borrarfila
        '
        Me.borrarfila.Location = New System.Drawing.Point(6, 398)
        Me.borrarfila.Name = "borrarfila"
        Me.borrarfila.Size = New System.Drawing.Size(75, 23)
        Me.borrarfila.TabIndex = 13
        Me.borrarfila.Text = "Borrar Fila"
        Me.borrarfila.UseVisualStyleBackColor = True
        '
        'tamanio_selected
        '
        Me.tamanio_selected.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tamanio_selected.FormattingEnabled = True
        Me.tamanio_selected.Items.AddRange(New Object() {"2", "4", "6", "8", "10", "12", "14", "16", "18", "20"})
        Me.tamanio_selected.Location = New System.Drawing.Point(11, 21)
        Me.tamanio_selected.Name = "tamanio_selected"
        Me.tamanio_selected.Size = New System.Drawing.Size(47, 21)
        Me.tamanio_selected.TabIndex = 26
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tamanio_selected)
        Me.GroupBox2.Controls.Add(Me.CambiarColor)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 180)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(178, 49)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Estilo de puntos"
        '
        'CambiarColor
        '
        Me.CambiarColor.Location = New System.Drawing.Point(73, 19)
        Me.CambiarColor.Name = "CambiarColor"
        Me.CambiarColor.Size = New System.Drawing.Size(61, 23)
        Me.CambiarColor.TabIndex = 25
        Me.CambiarColor.Text = "Color"
        Me.CambiarColor.UseVisualStyleBackColor = True
        '
        'ColorDialog
        '
        Me.ColorDialog.AnyColor = True
        Me.ColorDialog.FullOpen = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(198, 488)
        Me.TabControl1.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.delAll)
        Me.TabPage1.Controls.Add(Me.DataGrid)
        Me.TabPage1.Controls.Add(Me.info)
        Me.TabPage1.Controls.Add(Me.borrarfila)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(190, 462)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Datos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'delAll
        '
        Me.delAll.Location = New System.Drawing.Point(92, 427)
        Me.delAll.Name = "delAll"
        Me.delAll.Size = New System.Drawing.Size(92, 23)
        Me.delAll.TabIndex = 17
        Me.delAll.Text = "Borrar Todo"
        Me.delAll.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(190, 462)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Opciones"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.mostrarEjes)
        Me.GroupBox4.Controls.Add(Me.grosor_linea)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.colorEjes)
        Me.GroupBox4.Controls.Add(Me.ejes)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 316)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(178, 97)
        Me.GroupBox4.TabIndex = 30
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ejes de coordenadas"
        '
        'mostrarEjes
        '
        Me.mostrarEjes.AutoSize = True
        Me.mostrarEjes.Location = New System.Drawing.Point(73, 50)
        Me.mostrarEjes.Name = "mostrarEjes"
        Me.mostrarEjes.Size = New System.Drawing.Size(84, 17)
        Me.mostrarEjes.TabIndex = 45
        Me.mostrarEjes.Text = "Mostrar Ejes"
        Me.mostrarEjes.UseVisualStyleBackColor = True
        '
        'grosor_linea
        '
        Me.grosor_linea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.grosor_linea.FormattingEnabled = True
        Me.grosor_linea.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.grosor_linea.Location = New System.Drawing.Point(91, 71)
        Me.grosor_linea.Name = "grosor_linea"
        Me.grosor_linea.Size = New System.Drawing.Size(47, 21)
        Me.grosor_linea.TabIndex = 44
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Grosor de línea:"
        '
        'colorEjes
        '
        Me.colorEjes.Location = New System.Drawing.Point(6, 48)
        Me.colorEjes.Name = "colorEjes"
        Me.colorEjes.Size = New System.Drawing.Size(61, 23)
        Me.colorEjes.TabIndex = 30
        Me.colorEjes.Text = "Color"
        Me.colorEjes.UseVisualStyleBackColor = True
        '
        'ejes
        '
        Me.ejes.Location = New System.Drawing.Point(7, 19)
        Me.ejes.Name = "ejes"
        Me.ejes.Size = New System.Drawing.Size(162, 23)
        Me.ejes.TabIndex = 28
        Me.ejes.Text = "Insertar Ejes >>"
        Me.ejes.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.definirOrigen)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 235)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(178, 75)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Origen de coordenadas"
        '
        'definirOrigen
        '
        Me.definirOrigen.Location = New System.Drawing.Point(46, 48)
        Me.definirOrigen.Name = "definirOrigen"
        Me.definirOrigen.Size = New System.Drawing.Size(75, 23)
        Me.definirOrigen.TabIndex = 31
        Me.definirOrigen.Text = "Definir Origen"
        Me.definirOrigen.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(119, 19)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(50, 20)
        Me.TextBox2.TabIndex = 41
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(88, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Y0 ="
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(33, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(50, 20)
        Me.TextBox1.TabIndex = 39
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "X0 ="
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.unidadY)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.escala)
        Me.GroupBox1.Controls.Add(Me.unidadX)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DY)
        Me.GroupBox1.Controls.Add(Me.DX)
        Me.GroupBox1.Controls.Add(Me.cambiar)
        Me.GroupBox1.Controls.Add(Me.defecto)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(178, 168)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Escala"
        '
        'unidadY
        '
        Me.unidadY.Location = New System.Drawing.Point(143, 97)
        Me.unidadY.MaxLength = 5
        Me.unidadY.Name = "unidadY"
        Me.unidadY.Size = New System.Drawing.Size(30, 20)
        Me.unidadY.TabIndex = 39
        Me.unidadY.Text = "pix"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(91, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Uni. de Y:"
        '
        'escala
        '
        Me.escala.AutoSize = True
        Me.escala.ForeColor = System.Drawing.Color.Red
        Me.escala.Location = New System.Drawing.Point(4, 129)
        Me.escala.Name = "escala"
        Me.escala.Size = New System.Drawing.Size(34, 13)
        Me.escala.TabIndex = 27
        Me.escala.Text = "---------"
        '
        'unidadX
        '
        Me.unidadX.Location = New System.Drawing.Point(56, 94)
        Me.unidadX.MaxLength = 5
        Me.unidadX.Name = "unidadX"
        Me.unidadX.Size = New System.Drawing.Size(30, 20)
        Me.unidadX.TabIndex = 33
        Me.unidadX.Text = "pix"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Uni. de X:"
        '
        'DY
        '
        Me.DY.Location = New System.Drawing.Point(123, 68)
        Me.DY.Name = "DY"
        Me.DY.Size = New System.Drawing.Size(50, 20)
        Me.DY.TabIndex = 31
        '
        'DX
        '
        Me.DX.Location = New System.Drawing.Point(36, 68)
        Me.DX.Name = "DX"
        Me.DX.Size = New System.Drawing.Size(50, 20)
        Me.DX.TabIndex = 27
        '
        'cambiar
        '
        Me.cambiar.AutoSize = True
        Me.cambiar.Location = New System.Drawing.Point(6, 42)
        Me.cambiar.Name = "cambiar"
        Me.cambiar.Size = New System.Drawing.Size(91, 17)
        Me.cambiar.TabIndex = 28
        Me.cambiar.Text = "Personalizada"
        Me.cambiar.UseVisualStyleBackColor = True
        '
        'defecto
        '
        Me.defecto.AutoSize = True
        Me.defecto.Checked = True
        Me.defecto.Location = New System.Drawing.Point(6, 19)
        Me.defecto.Name = "defecto"
        Me.defecto.Size = New System.Drawing.Size(80, 17)
        Me.defecto.TabIndex = 27
        Me.defecto.TabStop = True
        Me.defecto.Text = "Por defecto"
        Me.defecto.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "X ="
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "D"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(102, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Y ="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label6.Location = New System.Drawing.Point(91, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "D"
        '
        'mensaje1
        '
        Me.mensaje1.AutoSize = True
        Me.mensaje1.BackColor = System.Drawing.Color.Red
        Me.mensaje1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(5, Byte))
        Me.mensaje1.ForeColor = System.Drawing.Color.Black
        Me.mensaje1.Location = New System.Drawing.Point(3, 0)
        Me.mensaje1.Name = "mensaje1"
        Me.mensaje1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 4)
        Me.mensaje1.Size = New System.Drawing.Size(71, 23)
        Me.mensaje1.TabIndex = 29
        Me.mensaje1.Text = "---------g"
        '
        'guardar_imagen
        '
        Me.guardar_imagen.Location = New System.Drawing.Point(217, 5)
        Me.guardar_imagen.Name = "guardar_imagen"
        Me.guardar_imagen.Size = New System.Drawing.Size(116, 23)
        Me.guardar_imagen.TabIndex = 30
        Me.guardar_imagen.Text = "Guardar Imagen"
        Me.guardar_imagen.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.mensaje1)
        Me.Panel1.Controls.Add(Me.PictureBox)
        Me.Panel1.Location = New System.Drawing.Point(216, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(532, 458)
        Me.Panel1.TabIndex = 31
        '
        'PictureBox
        '
        Me.PictureBox.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PictureBox.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(484, 413)
        Me.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox.TabIndex = 22
        Me.PictureBox.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(341, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Zoom:"
        '
        'LoadDatos
        '
        Me.LoadDatos.Location = New System.Drawing.Point(3, 600)
        Me.LoadDatos.Name = "LoadDatos"
        Me.LoadDatos.Size = New System.Drawing.Size(111, 23)
        Me.LoadDatos.TabIndex = 38
        Me.LoadDatos.Text = "Cargar Datos"
        Me.LoadDatos.UseVisualStyleBackColor = True
        Me.LoadDatos.Visible = False
        '
        'panelinfo
        '
        Me.panelinfo.Controls.Add(Me.imagenInfo)
        Me.panelinfo.Location = New System.Drawing.Point(12, 506)
        Me.panelinfo.Name = "panelinfo"
        Me.panelinfo.Size = New System.Drawing.Size(194, 100)
        Me.panelinfo.TabIndex = 39
        Me.panelinfo.TabStop = False
        Me.panelinfo.Text = "Información de la Imagen"
        '
        'imagenInfo
        '
        Me.imagenInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.imagenInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imagenInfo.Location = New System.Drawing.Point(3, 16)
        Me.imagenInfo.Multiline = True
        Me.imagenInfo.Name = "imagenInfo"
        Me.imagenInfo.ReadOnly = True
        Me.imagenInfo.Size = New System.Drawing.Size(188, 81)
        Me.imagenInfo.TabIndex = 1
        '
        'zoomTB
        '
        Me.zoomTB.LargeChange = 1
        Me.zoomTB.Location = New System.Drawing.Point(370, 4)
        Me.zoomTB.Name = "zoomTB"
        Me.zoomTB.Size = New System.Drawing.Size(360, 45)
        Me.zoomTB.TabIndex = 40
        Me.zoomTB.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'zoomValue
        '
        Me.zoomValue.AutoSize = True
        Me.zoomValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoomValue.Location = New System.Drawing.Point(726, 9)
        Me.zoomValue.Name = "zoomValue"
        Me.zoomValue.Size = New System.Drawing.Size(27, 13)
        Me.zoomValue.TabIndex = 41
        Me.zoomValue.Text = "xxxx"
        '
        'Imagen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(760, 623)
        Me.Controls.Add(Me.zoomValue)
        Me.Controls.Add(Me.panelinfo)
        Me.Controls.Add(Me.LoadDatos)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.guardar_imagen)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.zoomTB)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Imagen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Imagen"
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelinfo.ResumeLayout(False)
        Me.panelinfo.PerformLayout()
        CType(Me.zoomTB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents borrarfila As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents info As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents CambiarColor As System.Windows.Forms.Button
    Friend WithEvents tamanio_selected As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cambiar As System.Windows.Forms.RadioButton
    Friend WithEvents defecto As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mensaje1 As System.Windows.Forms.Label
    Friend WithEvents escala As System.Windows.Forms.Label
    Friend WithEvents DX As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DY As System.Windows.Forms.TextBox
    Friend WithEvents unidadX As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents unidadY As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ejes As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents definirOrigen As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents colorEjes As System.Windows.Forms.Button
    Friend WithEvents grosor_linea As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents guardar_imagen As System.Windows.Forms.Button
    Friend WithEvents GuardarImagen As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LoadDatos As System.Windows.Forms.Button
    Friend WithEvents mostrarEjes As System.Windows.Forms.CheckBox
    Friend WithEvents delAll As System.Windows.Forms.Button
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents panelinfo As System.Windows.Forms.GroupBox
    Friend WithEvents imagenInfo As System.Windows.Forms.TextBox
    Friend WithEvents zoomTB As System.Windows.Forms.TrackBar
    Friend WithEvents zoomValue As System.Windows.Forms.Label
End Class
