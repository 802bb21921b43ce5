<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Occult_Shot
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Occult_Shot))
        Me.Pestañas = New System.Windows.Forms.TabControl()
        Me.Fotos = New System.Windows.Forms.TabPage()
        Me.Programar = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.udSegundo = New System.Windows.Forms.NumericUpDown()
        Me.udMinuto = New System.Windows.Forms.NumericUpDown()
        Me.udHora = New System.Windows.Forms.NumericUpDown()
        Me.Foto = New System.Windows.Forms.Button()
        Me.Cancelar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bxHora = New System.Windows.Forms.TextBox()
        Me.bxDia = New System.Windows.Forms.TextBox()
        Me.Finalizar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.bxDEC = New System.Windows.Forms.TextBox()
        Me.bxRA = New System.Windows.Forms.TextBox()
        Me.Configuracion = New System.Windows.Forms.TabPage()
        Me.Grabar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Exposicion = New System.Windows.Forms.NumericUpDown()
        Me.Filtro = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Binning = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Driver = New System.Windows.Forms.TextBox()
        Me.Selector = New System.Windows.Forms.Button()
        Me.Imager = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Acerca = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ActualizaCoordenadas = New System.Windows.Forms.Timer(Me.components)
        Me.Pestañas.SuspendLayout()
        Me.Fotos.SuspendLayout()
        CType(Me.udSegundo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMinuto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udHora, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Configuracion.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Exposicion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Acerca.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pestañas
        '
        Me.Pestañas.Controls.Add(Me.Fotos)
        Me.Pestañas.Controls.Add(Me.Configuracion)
        Me.Pestañas.Controls.Add(Me.Acerca)
        Me.Pestañas.Location = New System.Drawing.Point(7, 4)
        Me.Pestañas.Name = "Pestañas"
        Me.Pestañas.SelectedIndex = 0
        Me.Pestañas.Size = New System.Drawing.Size(374, 320)
        Me.Pestañas.TabIndex = 0
        '
        'Fotos
        '
        Me.Fotos.BackColor = System.Drawing.SystemColors.Control
        Me.Fotos.Controls.Add(Me.Programar)
        Me.Fotos.Controls.Add(Me.Label12)
        Me.Fotos.Controls.Add(Me.Label11)
        Me.Fotos.Controls.Add(Me.Label10)
        Me.Fotos.Controls.Add(Me.udSegundo)
        Me.Fotos.Controls.Add(Me.udMinuto)
        Me.Fotos.Controls.Add(Me.udHora)
        Me.Fotos.Controls.Add(Me.Foto)
        Me.Fotos.Controls.Add(Me.Cancelar)
        Me.Fotos.Controls.Add(Me.Label1)
        Me.Fotos.Controls.Add(Me.bxHora)
        Me.Fotos.Controls.Add(Me.bxDia)
        Me.Fotos.Controls.Add(Me.Finalizar)
        Me.Fotos.Controls.Add(Me.Label9)
        Me.Fotos.Controls.Add(Me.Label6)
        Me.Fotos.Controls.Add(Me.bxDEC)
        Me.Fotos.Controls.Add(Me.bxRA)
        Me.Fotos.Location = New System.Drawing.Point(4, 22)
        Me.Fotos.Name = "Fotos"
        Me.Fotos.Padding = New System.Windows.Forms.Padding(3)
        Me.Fotos.Size = New System.Drawing.Size(366, 294)
        Me.Fotos.TabIndex = 0
        Me.Fotos.Text = "Fotos"
        '
        'Programar
        '
        Me.Programar.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Programar.Location = New System.Drawing.Point(241, 171)
        Me.Programar.Name = "Programar"
        Me.Programar.Size = New System.Drawing.Size(75, 48)
        Me.Programar.TabIndex = 42
        Me.Programar.Text = "Prog"
        Me.Programar.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(142, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 20)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Segundo"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(85, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 20)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Minuto"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(27, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 20)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Hora"
        '
        'udSegundo
        '
        Me.udSegundo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udSegundo.Location = New System.Drawing.Point(145, 186)
        Me.udSegundo.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.udSegundo.Name = "udSegundo"
        Me.udSegundo.Size = New System.Drawing.Size(42, 26)
        Me.udSegundo.TabIndex = 38
        Me.udSegundo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'udMinuto
        '
        Me.udMinuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udMinuto.Location = New System.Drawing.Point(88, 186)
        Me.udMinuto.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.udMinuto.Name = "udMinuto"
        Me.udMinuto.Size = New System.Drawing.Size(42, 26)
        Me.udMinuto.TabIndex = 37
        Me.udMinuto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'udHora
        '
        Me.udHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udHora.Location = New System.Drawing.Point(30, 186)
        Me.udHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.udHora.Name = "udHora"
        Me.udHora.Size = New System.Drawing.Size(42, 26)
        Me.udHora.TabIndex = 36
        Me.udHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Foto
        '
        Me.Foto.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Foto.Location = New System.Drawing.Point(241, 73)
        Me.Foto.Name = "Foto"
        Me.Foto.Size = New System.Drawing.Size(75, 48)
        Me.Foto.TabIndex = 35
        Me.Foto.Text = "Foto"
        Me.Foto.UseVisualStyleBackColor = True
        '
        'Cancelar
        '
        Me.Cancelar.Location = New System.Drawing.Point(147, 251)
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.Size = New System.Drawing.Size(75, 23)
        Me.Cancelar.TabIndex = 34
        Me.Cancelar.Text = "Cancelar"
        Me.Cancelar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 282)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 9)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "By M. Ruiz"
        '
        'bxHora
        '
        Me.bxHora.BackColor = System.Drawing.SystemColors.Control
        Me.bxHora.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.bxHora.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bxHora.ForeColor = System.Drawing.Color.DimGray
        Me.bxHora.Location = New System.Drawing.Point(185, 15)
        Me.bxHora.Name = "bxHora"
        Me.bxHora.ReadOnly = True
        Me.bxHora.Size = New System.Drawing.Size(118, 28)
        Me.bxHora.TabIndex = 30
        '
        'bxDia
        '
        Me.bxDia.BackColor = System.Drawing.SystemColors.Control
        Me.bxDia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.bxDia.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bxDia.ForeColor = System.Drawing.Color.DimGray
        Me.bxDia.Location = New System.Drawing.Point(45, 15)
        Me.bxDia.Name = "bxDia"
        Me.bxDia.ReadOnly = True
        Me.bxDia.Size = New System.Drawing.Size(124, 28)
        Me.bxDia.TabIndex = 29
        Me.bxDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Finalizar
        '
        Me.Finalizar.Location = New System.Drawing.Point(241, 251)
        Me.Finalizar.Name = "Finalizar"
        Me.Finalizar.Size = New System.Drawing.Size(75, 23)
        Me.Finalizar.TabIndex = 6
        Me.Finalizar.Text = "Finalizar"
        Me.Finalizar.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(26, 101)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 20)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "DEC"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(26, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 20)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "RA"
        '
        'bxDEC
        '
        Me.bxDEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bxDEC.Location = New System.Drawing.Point(78, 101)
        Me.bxDEC.Name = "bxDEC"
        Me.bxDEC.Size = New System.Drawing.Size(109, 26)
        Me.bxDEC.TabIndex = 1
        '
        'bxRA
        '
        Me.bxRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bxRA.Location = New System.Drawing.Point(78, 66)
        Me.bxRA.Name = "bxRA"
        Me.bxRA.Size = New System.Drawing.Size(109, 26)
        Me.bxRA.TabIndex = 0
        '
        'Configuracion
        '
        Me.Configuracion.BackColor = System.Drawing.SystemColors.Control
        Me.Configuracion.Controls.Add(Me.Grabar)
        Me.Configuracion.Controls.Add(Me.GroupBox2)
        Me.Configuracion.Controls.Add(Me.GroupBox1)
        Me.Configuracion.Location = New System.Drawing.Point(4, 22)
        Me.Configuracion.Name = "Configuracion"
        Me.Configuracion.Padding = New System.Windows.Forms.Padding(3)
        Me.Configuracion.Size = New System.Drawing.Size(366, 294)
        Me.Configuracion.TabIndex = 1
        Me.Configuracion.Text = "Configuracion"
        '
        'Grabar
        '
        Me.Grabar.Location = New System.Drawing.Point(285, 256)
        Me.Grabar.Name = "Grabar"
        Me.Grabar.Size = New System.Drawing.Size(75, 23)
        Me.Grabar.TabIndex = 2
        Me.Grabar.Text = "Grabar"
        Me.Grabar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Exposicion)
        Me.GroupBox2.Controls.Add(Me.Filtro)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Binning)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 113)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(357, 126)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fotos"
        '
        'Exposicion
        '
        Me.Exposicion.Location = New System.Drawing.Point(122, 22)
        Me.Exposicion.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.Exposicion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Exposicion.Name = "Exposicion"
        Me.Exposicion.Size = New System.Drawing.Size(45, 20)
        Me.Exposicion.TabIndex = 8
        Me.Exposicion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Exposicion.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Filtro
        '
        Me.Filtro.FormattingEnabled = True
        Me.Filtro.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.Filtro.Location = New System.Drawing.Point(42, 78)
        Me.Filtro.Name = "Filtro"
        Me.Filtro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Filtro.Size = New System.Drawing.Size(39, 21)
        Me.Filtro.TabIndex = 6
        Me.Filtro.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Filtro"
        '
        'Binning
        '
        Me.Binning.FormattingEnabled = True
        Me.Binning.Items.AddRange(New Object() {"1x1", "2x2", "3x3", "4x4"})
        Me.Binning.Location = New System.Drawing.Point(54, 48)
        Me.Binning.Name = "Binning"
        Me.Binning.Size = New System.Drawing.Size(41, 21)
        Me.Binning.TabIndex = 4
        Me.Binning.Text = "1x1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Binning"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(173, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Segundos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Tiempo de exposición"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Driver)
        Me.GroupBox1.Controls.Add(Me.Selector)
        Me.GroupBox1.Controls.Add(Me.Imager)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(357, 93)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Camara"
        '
        'Driver
        '
        Me.Driver.Location = New System.Drawing.Point(115, 57)
        Me.Driver.Name = "Driver"
        Me.Driver.Size = New System.Drawing.Size(163, 20)
        Me.Driver.TabIndex = 15
        '
        'Selector
        '
        Me.Selector.Location = New System.Drawing.Point(284, 55)
        Me.Selector.Name = "Selector"
        Me.Selector.Size = New System.Drawing.Size(46, 23)
        Me.Selector.TabIndex = 14
        Me.Selector.Text = "Selec."
        Me.Selector.UseVisualStyleBackColor = True
        '
        'Imager
        '
        Me.Imager.FormattingEnabled = True
        Me.Imager.Items.AddRange(New Object() {"Principal", "Autoguiado"})
        Me.Imager.Location = New System.Drawing.Point(98, 24)
        Me.Imager.Name = "Imager"
        Me.Imager.Size = New System.Drawing.Size(85, 21)
        Me.Imager.TabIndex = 13
        Me.Imager.Text = "Principal"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Cámara a utilizar"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Driver de telescopio"
        '
        'Acerca
        '
        Me.Acerca.BackColor = System.Drawing.SystemColors.Info
        Me.Acerca.Controls.Add(Me.TextBox2)
        Me.Acerca.Controls.Add(Me.TextBox4)
        Me.Acerca.Controls.Add(Me.TextBox3)
        Me.Acerca.Controls.Add(Me.TextBox1)
        Me.Acerca.Controls.Add(Me.PictureBox1)
        Me.Acerca.Location = New System.Drawing.Point(4, 22)
        Me.Acerca.Name = "Acerca"
        Me.Acerca.Size = New System.Drawing.Size(366, 294)
        Me.Acerca.TabIndex = 2
        Me.Acerca.Text = "Acerca"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(3, 156)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(360, 48)
        Me.TextBox2.TabIndex = 14
        Me.TextBox2.Text = "Occult Shot es un programa diseñado para facilitar la realización fotos de ocultac" & _
            "iones mediante el método de la deriva. Interactúa con drivers ASCOM y MaximDL." &
            vbCrLf
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(3, 243)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(360, 48)
        Me.TextBox4.TabIndex = 13
        Me.TextBox4.Text = resources.GetString("TextBox4.Text")
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Location = New System.Drawing.Point(2, 78)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(298, 61)
        Me.TextBox3.TabIndex = 12
        Me.TextBox3.Text = "Autor: Mario Ruiz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Contacto: mruiz@astro.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://www.astro" & _
            ".example/astro"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(94, 27)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(207, 36)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Text = "Occult Shot"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(62, 62)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'ActualizaCoordenadas
        '
        Me.ActualizaCoordenadas.Interval = 1000
        '
        'Occult_Shot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 327)
        Me.Controls.Add(Me.Pestañas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Occult_Shot"
        Me.Text = "Occult Shot - v 1.3"
        Me.Pestañas.ResumeLayout(False)
        Me.Fotos.ResumeLayout(False)
        Me.Fotos.PerformLayout()
        CType(Me.udSegundo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMinuto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udHora, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Configuracion.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Exposicion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Acerca.ResumeLayout(False)
        Me.Acerca.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pestañas As System.Windows.Forms.TabControl
    Friend WithEvents Fotos As System.Windows.Forms.TabPage
    Friend WithEvents Configuracion As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Exposicion As System.Windows.Forms.NumericUpDown
    Friend WithEvents Filtro As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Binning As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Driver As System.Windows.Forms.TextBox
    Friend WithEvents Selector As System.Windows.Forms.Button
    Friend WithEvents Imager As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Grabar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents bxDEC As System.Windows.Forms.TextBox
    Friend WithEvents bxRA As System.Windows.Forms.TextBox
    Friend WithEvents ActualizaCoordenadas As System.Windows.Forms.Timer
    Friend WithEvents Finalizar As System.Windows.Forms.Button
    Friend WithEvents bxHora As System.Windows.Forms.TextBox
    Friend WithEvents bxDia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Acerca As System.Windows.Forms.TabPage
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Cancelar As System.Windows.Forms.Button
    Friend WithEvents Foto As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Programar As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents udSegundo As System.Windows.Forms.NumericUpDown
    Friend WithEvents udMinuto As System.Windows.Forms.NumericUpDown
    Friend WithEvents udHora As System.Windows.Forms.NumericUpDown

End Class
