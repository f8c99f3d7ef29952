Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.frEliminar = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmdEliminarProveedor = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmdCancelarEliminar = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.lblNomCliente = New System.Windows.Forms.Label()
        Me.frBotones = New System.Windows.Forms.Panel()
        Me.cmdAyuda = New System.Windows.Forms.Button()
        Me.frFirmasSolver = New System.Windows.Forms.GroupBox()
        Me.PosOption = New System.Windows.Forms.RadioButton()
        Me.optSolver = New System.Windows.Forms.RadioButton()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.frOkCancel = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdYoutube = New System.Windows.Forms.Button()
        Me.frSeleccionRespuesta = New System.Windows.Forms.Panel()
        Me.gridPreguntas = New System.Windows.Forms.DataGridView()
        Me.EliminarColumnSecond = New System.Windows.Forms.DataGridViewImageColumn()
        Me.IndiceColumnSecond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodPreguntaColumnSecond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PreguntaColumnSecond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodRespuestaColumnSecond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescripcionColumnSecond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PregEstadoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblMensajeEnviado = New System.Windows.Forms.Label()
        Me.lblMovRespuesta = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.frLeyendaRespuesta = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.frLeyendaPregunta = New System.Windows.Forms.Panel()
        Me.cmdBuscarCliente = New System.Windows.Forms.Button()
        Me.gridRespuestas = New System.Windows.Forms.DataGridView()
        Me.Eliminar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.indice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codPregunta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pregunta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codRespuesta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDRespuestaColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PreguntaColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescripcionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResponsableColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstadoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.txtRespuestaCliente = New System.Windows.Forms.TextBox()
        Me.lblTitRespuesta = New System.Windows.Forms.Label()
        Me.txtPreguntaCliente = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmdBuscarRespuesta = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBuscaRespuesta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPregunta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frNuevaRespuesta = New System.Windows.Forms.Panel()
        Me.txtRespuesta = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdColorFondo = New System.Windows.Forms.Button()
        Me.cmdColorLetra = New System.Windows.Forms.Button()
        Me.cmdSubrayado = New System.Windows.Forms.Button()
        Me.cmdNegrita = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.tmrMovimiento = New System.Windows.Forms.Timer(Me._components)
        Me.Panel1.SuspendLayout()
        Me.frEliminar.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.frBotones.SuspendLayout()
        Me.frFirmasSolver.SuspendLayout()
        Me.frOkCancel.SuspendLayout()
        Me.frSeleccionRespuesta.SuspendLayout()
        CType(Me.gridPreguntas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridRespuestas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.frNuevaRespuesta.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 45)
        Me.Panel1.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(10, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(536, 35)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "BASE DE CONOCIMIENTO"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frEliminar
        '
        Me.frEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.frEliminar.Controls.Add(Me.Label3)
        Me.frEliminar.Controls.Add(Me.Panel4)
        Me.frEliminar.Location = New System.Drawing.Point(0, 0)
        Me.frEliminar.Name = "frEliminar"
        Me.frEliminar.Size = New System.Drawing.Size(600, 160)
        Me.frEliminar.TabIndex = 29
        Me.frEliminar.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(18, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Eliminar"
        Me.Label3.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmdEliminarProveedor)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.cmdCancelarEliminar)
        Me.Panel4.Controls.Add(Me.lblInfo)
        Me.Panel4.Controls.Add(Me.lblDescripcion)
        Me.Panel4.Location = New System.Drawing.Point(24, 29)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(567, 100)
        Me.Panel4.TabIndex = 0
        '
        'cmdEliminarProveedor
        '
        Me.cmdEliminarProveedor.BackColor = System.Drawing.Color.White
        Me.cmdEliminarProveedor.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminarProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdEliminarProveedor.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdEliminarProveedor.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminarProveedor.Image = CType(resources.GetObject("cmdEliminarProveedor.Image"), System.Drawing.Image)
        Me.cmdEliminarProveedor.Location = New System.Drawing.Point(18, 53)
        Me.cmdEliminarProveedor.Name = "cmdEliminarProveedor"
        Me.cmdEliminarProveedor.Size = New System.Drawing.Size(225, 32)
        Me.cmdEliminarProveedor.TabIndex = 7
        Me.cmdEliminarProveedor.Text = "Eliminar"
        Me.cmdEliminarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEliminarProveedor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdEliminarProveedor.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(6, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(555, 25)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Esta seguro de eliminar la respuesta siguiente?????"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCancelarEliminar
        '
        Me.cmdCancelarEliminar.BackColor = System.Drawing.Color.White
        Me.cmdCancelarEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelarEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelarEliminar.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdCancelarEliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelarEliminar.Image = CType(resources.GetObject("cmdCancelarEliminar.Image"), System.Drawing.Image)
        Me.cmdCancelarEliminar.Location = New System.Drawing.Point(322, 53)
        Me.cmdCancelarEliminar.Name = "cmdCancelarEliminar"
        Me.cmdCancelarEliminar.Size = New System.Drawing.Size(225, 32)
        Me.cmdCancelarEliminar.TabIndex = 8
        Me.cmdCancelarEliminar.Text = "&CANCELAR"
        Me.cmdCancelarEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelarEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelarEliminar.UseVisualStyleBackColor = False
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Black
        Me.lblInfo.Location = New System.Drawing.Point(19, 5)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(530, 23)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Esta seguro de eliminar la respuesta siguiente?:"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescripcion
        '
        Me.lblDescripcion.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblDescripcion.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDescripcion.Location = New System.Drawing.Point(2, 31)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(565, 18)
        Me.lblDescripcion.TabIndex = 6
        Me.lblDescripcion.Text = "Label24"
        '
        'lblNomCliente
        '
        Me.lblNomCliente.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNomCliente.ForeColor = System.Drawing.Color.Black
        Me.lblNomCliente.Location = New System.Drawing.Point(25, 52)
        Me.lblNomCliente.Name = "lblNomCliente"
        Me.lblNomCliente.Size = New System.Drawing.Size(217, 23)
        Me.lblNomCliente.TabIndex = 3
        Me.lblNomCliente.Text = "Juan Bautista"
        Me.lblNomCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frBotones
        '
        Me.frBotones.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.frBotones.Controls.Add(Me.cmdAyuda)
        Me.frBotones.Controls.Add(Me.frFirmasSolver)
        Me.frBotones.Controls.Add(Me.cmdSalir)
        Me.frBotones.Controls.Add(Me.frOkCancel)
        Me.frBotones.Controls.Add(Me.cmdNuevo)
        Me.frBotones.Controls.Add(Me.cmdYoutube)
        Me.frBotones.Location = New System.Drawing.Point(0, 0)
        Me.frBotones.Name = "frBotones"
        Me.frBotones.Size = New System.Drawing.Size(792, 50)
        Me.frBotones.TabIndex = 11
        '
        'cmdAyuda
        '
        Me.cmdAyuda.BackColor = System.Drawing.Color.White
        Me.cmdAyuda.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAyuda.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAyuda.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdAyuda.ForeColor = System.Drawing.Color.Black
        Me.cmdAyuda.Image = CType(resources.GetObject("cmdAyuda.Image"), System.Drawing.Image)
        Me.cmdAyuda.Location = New System.Drawing.Point(288, 5)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(169, 40)
        Me.cmdAyuda.TabIndex = 20
        Me.cmdAyuda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAyuda.UseVisualStyleBackColor = False
        '
        'frFirmasSolver
        '
        Me.frFirmasSolver.BackColor = System.Drawing.Color.White
        Me.frFirmasSolver.Controls.Add(Me.PosOption)
        Me.frFirmasSolver.Controls.Add(Me.optSolver)
        Me.frFirmasSolver.Location = New System.Drawing.Point(6, 0)
        Me.frFirmasSolver.Name = "frFirmasSolver"
        Me.frFirmasSolver.Size = New System.Drawing.Size(280, 45)
        Me.frFirmasSolver.TabIndex = 10
        Me.frFirmasSolver.TabStop = False
        Me.frFirmasSolver.Text = "Firma de solver"
        '
        'PosOption
        '
        Me.PosOption.AutoSize = True
        Me.PosOption.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.PosOption.Location = New System.Drawing.Point(99, 18)
        Me.PosOption.Name = "optTPV"
        Me.PosOption.Size = New System.Drawing.Size(54, 21)
        Me.PosOption.TabIndex = 1
        Me.PosOption.TabStop = True
        Me.PosOption.Text = "QUADENEX"
        Me.PosOption.UseVisualStyleBackColor = True
        '
        'optSolver
        '
        Me.optSolver.AutoSize = True
        Me.optSolver.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.optSolver.Location = New System.Drawing.Point(24, 18)
        Me.optSolver.Name = "optSolver"
        Me.optSolver.Size = New System.Drawing.Size(57, 21)
        Me.optSolver.TabIndex = 0
        Me.optSolver.TabStop = True
        Me.optSolver.Text = "Solver"
        Me.optSolver.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.White
        Me.cmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSalir.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdSalir.ForeColor = System.Drawing.Color.Black
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSalir.Location = New System.Drawing.Point(459, 5)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(133, 40)
        Me.cmdSalir.TabIndex = 0
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'frOkCancel
        '
        Me.frOkCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.frOkCancel.Controls.Add(Me.cmdCancelar)
        Me.frOkCancel.Controls.Add(Me.cmdGuardar)
        Me.frOkCancel.Location = New System.Drawing.Point(611, 5)
        Me.frOkCancel.Name = "frOkCancel"
        Me.frOkCancel.Size = New System.Drawing.Size(176, 40)
        Me.frOkCancel.TabIndex = 6
        Me.frOkCancel.Visible = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.White
        Me.cmdCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelar.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdCancelar.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.Location = New System.Drawing.Point(87, 0)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(89, 40)
        Me.cmdCancelar.TabIndex = 9
        Me.cmdCancelar.Text = "&CANCELAR"
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdGuardar
        '
        Me.cmdGuardar.BackColor = System.Drawing.Color.White
        Me.cmdGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGuardar.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdGuardar.ForeColor = System.Drawing.Color.Black
        Me.cmdGuardar.Image = CType(resources.GetObject("cmdGuardar.Image"), System.Drawing.Image)
        Me.cmdGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGuardar.Location = New System.Drawing.Point(-1, 1)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(89, 40)
        Me.cmdGuardar.TabIndex = 10
        Me.cmdGuardar.Text = "ACEPTAR"
        Me.cmdGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdGuardar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.White
        Me.cmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdNuevo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdNuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNuevo.Location = New System.Drawing.Point(14, 5)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(131, 40)
        Me.cmdNuevo.TabIndex = 2
        Me.cmdNuevo.Text = "NUEVO"
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'cmdYoutube
        '
        Me.cmdYoutube.BackColor = System.Drawing.Color.White
        Me.cmdYoutube.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdYoutube.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdYoutube.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdYoutube.ForeColor = System.Drawing.Color.Black
        Me.cmdYoutube.Image = CType(resources.GetObject("cmdYoutube.Image"), System.Drawing.Image)
        Me.cmdYoutube.Location = New System.Drawing.Point(606, 0)
        Me.cmdYoutube.Name = "cmdYoutube"
        Me.cmdYoutube.Size = New System.Drawing.Size(181, 50)
        Me.cmdYoutube.TabIndex = 12
        Me.cmdYoutube.UseVisualStyleBackColor = False
        Me.cmdYoutube.Visible = False
        '
        'frSeleccionRespuesta
        '
        Me.frSeleccionRespuesta.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.frSeleccionRespuesta.Controls.Add(Me.gridPreguntas)
        Me.frSeleccionRespuesta.Controls.Add(Me.frEliminar)
        Me.frSeleccionRespuesta.Controls.Add(Me.lblMensajeEnviado)
        Me.frSeleccionRespuesta.Controls.Add(Me.lblMovRespuesta)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label9)
        Me.frSeleccionRespuesta.Controls.Add(Me.frLeyendaRespuesta)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label7)
        Me.frSeleccionRespuesta.Controls.Add(Me.frLeyendaPregunta)
        Me.frSeleccionRespuesta.Controls.Add(Me.cmdBuscarCliente)
        Me.frSeleccionRespuesta.Controls.Add(Me.gridRespuestas)
        Me.frSeleccionRespuesta.Controls.Add(Me.cmdEnviar)
        Me.frSeleccionRespuesta.Controls.Add(Me.txtRespuestaCliente)
        Me.frSeleccionRespuesta.Controls.Add(Me.lblTitRespuesta)
        Me.frSeleccionRespuesta.Controls.Add(Me.txtPreguntaCliente)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label14)
        Me.frSeleccionRespuesta.Controls.Add(Me.txtEmail)
        Me.frSeleccionRespuesta.Controls.Add(Me.Panel5)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label8)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label4)
        Me.frSeleccionRespuesta.Controls.Add(Me.lblNomCliente)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label11)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label12)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label13)
        Me.frSeleccionRespuesta.Location = New System.Drawing.Point(0, 90)
        Me.frSeleccionRespuesta.Name = "frSeleccionRespuesta"
        Me.frSeleccionRespuesta.Size = New System.Drawing.Size(800, 465)
        Me.frSeleccionRespuesta.TabIndex = 12
        '
        'gridPreguntas
        '
        Me.gridPreguntas.AllowUserToAddRows = False
        Me.gridPreguntas.AllowUserToDeleteRows = False
        Me.gridPreguntas.AllowUserToResizeColumns = False
        Me.gridPreguntas.AllowUserToResizeRows = False
        Me.gridPreguntas.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.gridPreguntas.BackgroundColor = System.Drawing.Color.White
        Me.gridPreguntas.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridPreguntas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridPreguntas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPreguntas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EliminarColumnSecond, Me.IndiceColumnSecond, Me.CodPreguntaColumnSecond, Me.PreguntaColumnSecond, Me.CodRespuestaColumnSecond, Me.DescripcionColumnSecond, Me.PregEstadoColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridPreguntas.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridPreguntas.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridPreguntas.Location = New System.Drawing.Point(21, 82)
        Me.gridPreguntas.Name = "gridPreguntas"
        Me.gridPreguntas.RowHeadersVisible = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.gridPreguntas.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gridPreguntas.RowTemplate.Height = 18
        Me.gridPreguntas.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridPreguntas.Size = New System.Drawing.Size(756, 125)
        Me.gridPreguntas.TabIndex = 8
        '
        'EliminarColumnSecond
        '
        Me.EliminarColumnSecond.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EliminarColumnSecond.HeaderText = ""
        Me.EliminarColumnSecond.Image = CType(resources.GetObject("Eliminar_1.Image"), System.Drawing.Image)
        Me.EliminarColumnSecond.Name = "Eliminar_1"
        Me.EliminarColumnSecond.Width = 24
        '
        'IndiceColumnSecond
        '
        Me.IndiceColumnSecond.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IndiceColumnSecond.FillWeight = 1.0!
        Me.IndiceColumnSecond.HeaderText = "Nº"
        Me.IndiceColumnSecond.Name = "indice"
        '
        'CodPreguntaColumnSecond
        '
        Me.CodPreguntaColumnSecond.HeaderText = "codPregunta"
        Me.CodPreguntaColumnSecond.Name = "IDPregunta"
        Me.CodPreguntaColumnSecond.Visible = False
        '
        'PreguntaColumnSecond
        '
        Me.PreguntaColumnSecond.HeaderText = "Pregunta"
        Me.PreguntaColumnSecond.Name = "RespuestaPregunta"
        Me.PreguntaColumnSecond.Visible = False
        '
        'CodRespuestaColumnSecond
        '
        Me.CodRespuestaColumnSecond.HeaderText = "codRespuesta"
        Me.CodRespuestaColumnSecond.Name = "PregResponsable"
        Me.CodRespuestaColumnSecond.Visible = False
        '
        'DescripcionColumnSecond
        '
        Me.DescripcionColumnSecond.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DescripcionColumnSecond.FillWeight = 1.0!
        Me.DescripcionColumnSecond.HeaderText = "Preguntas similares"
        Me.DescripcionColumnSecond.MaxInputLength = 100
        Me.DescripcionColumnSecond.Name = "Descripcion"
        '
        'PregEstadoColumn
        '
        Me.PregEstadoColumn.Name = "PregEstado"
        Me.PregEstadoColumn.Width = 10
        '
        'lblMensajeEnviado
        '
        Me.lblMensajeEnviado.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblMensajeEnviado.ForeColor = System.Drawing.Color.Black
        Me.lblMensajeEnviado.Location = New System.Drawing.Point(227, 388)
        Me.lblMensajeEnviado.Name = "lblMensajeEnviado"
        Me.lblMensajeEnviado.Size = New System.Drawing.Size(209, 31)
        Me.lblMensajeEnviado.TabIndex = 33
        Me.lblMensajeEnviado.Text = "Respuesta enviada correctamente"
        Me.lblMensajeEnviado.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMensajeEnviado.Visible = False
        '
        'lblMovRespuesta
        '
        Me.lblMovRespuesta.AutoSize = True
        Me.lblMovRespuesta.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblMovRespuesta.Location = New System.Drawing.Point(137, 294)
        Me.lblMovRespuesta.Name = "lblMovRespuesta"
        Me.lblMovRespuesta.Size = New System.Drawing.Size(98, 14)
        Me.lblMovRespuesta.TabIndex = 32
        Me.lblMovRespuesta.Text = "Seguimiento"
        Me.lblMovRespuesta.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(19, 290)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(763, 23)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "RESPUESTA PROPUESTA"
        '
        'frLeyendaRespuesta
        '
        Me.frLeyendaRespuesta.BackColor = System.Drawing.Color.White
        Me.frLeyendaRespuesta.Location = New System.Drawing.Point(655, 19)
        Me.frLeyendaRespuesta.Name = "frLeyendaRespuesta"
        Me.frLeyendaRespuesta.Size = New System.Drawing.Size(122, 10)
        Me.frLeyendaRespuesta.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(541, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 35)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Pregunta"
        '
        'frLeyendaPregunta
        '
        Me.frLeyendaPregunta.BackColor = System.Drawing.Color.Yellow
        Me.frLeyendaPregunta.Location = New System.Drawing.Point(655, 34)
        Me.frLeyendaPregunta.Name = "frLeyendaPregunta"
        Me.frLeyendaPregunta.Size = New System.Drawing.Size(122, 10)
        Me.frLeyendaPregunta.TabIndex = 28
        '
        'cmdBuscarCliente
        '
        Me.cmdBuscarCliente.BackColor = System.Drawing.Color.White
        Me.cmdBuscarCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBuscarCliente.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdBuscarCliente.ForeColor = System.Drawing.Color.Black
        Me.cmdBuscarCliente.Image = CType(resources.GetObject("cmdBuscarCliente.Image"), System.Drawing.Image)
        Me.cmdBuscarCliente.Location = New System.Drawing.Point(17, 8)
        Me.cmdBuscarCliente.Name = "cmdBuscarCliente"
        Me.cmdBuscarCliente.Size = New System.Drawing.Size(232, 40)
        Me.cmdBuscarCliente.TabIndex = 13
        Me.cmdBuscarCliente.Text = "BUSCAR CLIENTE"
        Me.cmdBuscarCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdBuscarCliente.UseVisualStyleBackColor = False
        Me.cmdBuscarCliente.Visible = False
        '
        'gridRespuestas
        '
        Me.gridRespuestas.AllowUserToAddRows = False
        Me.gridRespuestas.AllowUserToDeleteRows = False
        Me.gridRespuestas.AllowUserToResizeColumns = False
        Me.gridRespuestas.AllowUserToResizeRows = False
        Me.gridRespuestas.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.gridRespuestas.BackgroundColor = System.Drawing.Color.White
        Me.gridRespuestas.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRespuestas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.gridRespuestas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridRespuestas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.indice, Me.codRespuesta, Me.Descripcion, Me.Eliminar, Me.IDRespuestaColumn, Me.PreguntaColumn, Me.Pregunta, Me.codPregunta, Me.DescripcionColumn, Me.ResponsableColumn, Me.EstadoColumn})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRespuestas.DefaultCellStyle = DataGridViewCellStyle5
        Me.gridRespuestas.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridRespuestas.Location = New System.Drawing.Point(21, 310)
        Me.gridRespuestas.Name = "gridRespuestas"
        Me.gridRespuestas.RowHeadersVisible = False
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.gridRespuestas.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.gridRespuestas.RowTemplate.Height = 18
        Me.gridRespuestas.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRespuestas.Size = New System.Drawing.Size(757, 70)
        Me.gridRespuestas.TabIndex = 11
        '
        'Eliminar
        '
        Me.Eliminar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Eliminar.HeaderText = ""
        Me.Eliminar.Image = CType(resources.GetObject("Eliminar.Image"), System.Drawing.Image)
        Me.Eliminar.Name = "colSeleccionar"
        Me.Eliminar.Width = 24
        '
        'indice
        '
        Me.indice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.indice.FillWeight = 1.0!
        Me.indice.HeaderText = "Nº"
        Me.indice.Name = "indice"
        '
        'codPregunta
        '
        Me.codPregunta.HeaderText = "codPregunta"
        Me.codPregunta.Name = "colIdProblema"
        Me.codPregunta.Visible = False
        '
        'Pregunta
        '
        Me.Pregunta.HeaderText = "Pregunta"
        Me.Pregunta.Name = "colProblema"
        Me.Pregunta.Visible = False
        '
        'codRespuesta
        '
        Me.codRespuesta.HeaderText = "codRespuesta"
        Me.codRespuesta.Name = "colIdResolucion"
        Me.codRespuesta.Visible = False
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Descripcion.FillWeight = 1.0!
        Me.Descripcion.HeaderText = "Preguntas similares"
        Me.Descripcion.MaxInputLength = 100
        Me.Descripcion.Name = "colRespuesta"
        '
        'IDRespuestaColumn
        '
        Me.IDRespuestaColumn.Name = "IDRespuesta"
        Me.IDRespuestaColumn.Visible = False
        '
        'PreguntaColumn
        '
        Me.PreguntaColumn.Name = "PREGUNTA"
        Me.PreguntaColumn.Visible = False
        '
        'DescripcionColumn
        '
        Me.DescripcionColumn.Name = "DESCRIPCION"
        Me.DescripcionColumn.Visible = False
        '
        'ResponsableColumn
        '
        Me.ResponsableColumn.Name = "responsable"
        Me.ResponsableColumn.Visible = False
        '
        'EstadoColumn
        '
        Me.EstadoColumn.Name = "Estado"
        Me.EstadoColumn.Width = 10
        '
        'cmdEnviar
        '
        Me.cmdEnviar.BackColor = System.Drawing.Color.White
        Me.cmdEnviar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEnviar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdEnviar.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdEnviar.ForeColor = System.Drawing.Color.Black
        Me.cmdEnviar.Image = CType(resources.GetObject("cmdEnviar.Image"), System.Drawing.Image)
        Me.cmdEnviar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEnviar.Location = New System.Drawing.Point(59, 419)
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Size = New System.Drawing.Size(687, 40)
        Me.cmdEnviar.TabIndex = 26
        Me.cmdEnviar.Text = "ENVIAR"
        Me.cmdEnviar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdEnviar.UseVisualStyleBackColor = False
        '
        'txtRespuestaCliente
        '
        Me.txtRespuestaCliente.BackColor = System.Drawing.Color.White
        Me.txtRespuestaCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRespuestaCliente.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtRespuestaCliente.ForeColor = System.Drawing.Color.Black
        Me.txtRespuestaCliente.Location = New System.Drawing.Point(137, 232)
        Me.txtRespuestaCliente.Multiline = True
        Me.txtRespuestaCliente.Name = "txtRespuestaCliente"
        Me.txtRespuestaCliente.Size = New System.Drawing.Size(609, 47)
        Me.txtRespuestaCliente.TabIndex = 22
        '
        'lblTitRespuesta
        '
        Me.lblTitRespuesta.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTitRespuesta.ForeColor = System.Drawing.Color.Black
        Me.lblTitRespuesta.Location = New System.Drawing.Point(19, 232)
        Me.lblTitRespuesta.Name = "lblTitRespuesta"
        Me.lblTitRespuesta.Size = New System.Drawing.Size(118, 20)
        Me.lblTitRespuesta.TabIndex = 21
        Me.lblTitRespuesta.Text = "Cliente responde"
        '
        'txtPreguntaCliente
        '
        Me.txtPreguntaCliente.BackColor = System.Drawing.Color.White
        Me.txtPreguntaCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreguntaCliente.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtPreguntaCliente.ForeColor = System.Drawing.Color.Black
        Me.txtPreguntaCliente.Location = New System.Drawing.Point(137, 179)
        Me.txtPreguntaCliente.Multiline = True
        Me.txtPreguntaCliente.Name = "txtPreguntaCliente"
        Me.txtPreguntaCliente.Size = New System.Drawing.Size(609, 47)
        Me.txtPreguntaCliente.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(19, 180)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(118, 20)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Cliente pregunta"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(591, 64)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(206, 25)
        Me.txtEmail.TabIndex = 25
        Me.txtEmail.Text = "juan@gmail.es"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.Panel5.Controls.Add(Me.cmdBuscarRespuesta)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.txtBuscaRespuesta)
        Me.Panel5.Location = New System.Drawing.Point(17, 414)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(765, 49)
        Me.Panel5.TabIndex = 18
        '
        'cmdBuscarRespuesta
        '
        Me.cmdBuscarRespuesta.BackColor = System.Drawing.Color.White
        Me.cmdBuscarRespuesta.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdBuscarRespuesta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBuscarRespuesta.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdBuscarRespuesta.ForeColor = System.Drawing.Color.Black
        Me.cmdBuscarRespuesta.Image = CType(resources.GetObject("cmdBuscarRespuesta.Image"), System.Drawing.Image)
        Me.cmdBuscarRespuesta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuscarRespuesta.Location = New System.Drawing.Point(227, 3)
        Me.cmdBuscarRespuesta.Name = "cmdBuscarRespuesta"
        Me.cmdBuscarRespuesta.Size = New System.Drawing.Size(96, 40)
        Me.cmdBuscarRespuesta.TabIndex = 29
        Me.cmdBuscarRespuesta.Text = "BUSCAR"
        Me.cmdBuscarRespuesta.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(9, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 17)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Buscar en respuestas"
        '
        'txtBuscaRespuesta
        '
        Me.txtBuscaRespuesta.BackColor = System.Drawing.Color.White
        Me.txtBuscaRespuesta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBuscaRespuesta.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtBuscaRespuesta.ForeColor = System.Drawing.Color.Black
        Me.txtBuscaRespuesta.Location = New System.Drawing.Point(149, 13)
        Me.txtBuscaRespuesta.Name = "txtBuscaRespuesta"
        Me.txtBuscaRespuesta.Size = New System.Drawing.Size(72, 19)
        Me.txtBuscaRespuesta.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(463, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 23)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "e-mail:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(20, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(177, 32)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "DATOS CLIENTE"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(592, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Cliente"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 35)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Contacto"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(147, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Teléfono fijo"
        '
        'txtPregunta
        '
        Me.txtPregunta.BackColor = System.Drawing.Color.White
        Me.txtPregunta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPregunta.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtPregunta.ForeColor = System.Drawing.Color.Black
        Me.txtPregunta.Location = New System.Drawing.Point(117, 5)
        Me.txtPregunta.MaxLength = 200
        Me.txtPregunta.Name = "txtPregunta"
        Me.txtPregunta.Size = New System.Drawing.Size(593, 17)
        Me.txtPregunta.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(4, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 20)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Pregunta"
        '
        'frNuevaRespuesta
        '
        Me.frNuevaRespuesta.BackColor = System.Drawing.Color.DarkGray
        Me.frNuevaRespuesta.Controls.Add(Me.txtRespuesta)
        Me.frNuevaRespuesta.Controls.Add(Me.GroupBox1)
        Me.frNuevaRespuesta.Controls.Add(Me.Label6)
        Me.frNuevaRespuesta.Controls.Add(Me.Label1)
        Me.frNuevaRespuesta.Controls.Add(Me.txtPregunta)
        Me.frNuevaRespuesta.Controls.Add(Me.Label2)
        Me.frNuevaRespuesta.Location = New System.Drawing.Point(142, 127)
        Me.frNuevaRespuesta.Name = "frNuevaRespuesta"
        Me.frNuevaRespuesta.Size = New System.Drawing.Size(512, 227)
        Me.frNuevaRespuesta.TabIndex = 13
        '
        'txtRespuesta
        '
        Me.txtRespuesta.BackColor = System.Drawing.Color.White
        Me.txtRespuesta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRespuesta.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtRespuesta.ForeColor = System.Drawing.Color.Black
        Me.txtRespuesta.Location = New System.Drawing.Point(6, 39)
        Me.txtRespuesta.MaxLength = 3000
        Me.txtRespuesta.Multiline = True
        Me.txtRespuesta.Name = "txtRespuesta"
        Me.txtRespuesta.Size = New System.Drawing.Size(493, 171)
        Me.txtRespuesta.TabIndex = 25
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.cmdColorFondo)
        Me.GroupBox1.Controls.Add(Me.cmdColorLetra)
        Me.GroupBox1.Controls.Add(Me.cmdSubrayado)
        Me.GroupBox1.Controls.Add(Me.cmdNegrita)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(186, 192)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 35)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modificar mensaje"
        Me.GroupBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(258, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 17)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "Ajustar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdColorFondo
        '
        Me.cmdColorFondo.BackColor = System.Drawing.Color.RoyalBlue
        Me.cmdColorFondo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdColorFondo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdColorFondo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdColorFondo.ForeColor = System.Drawing.Color.White
        Me.cmdColorFondo.Location = New System.Drawing.Point(225, 11)
        Me.cmdColorFondo.Name = "cmdColorFondo"
        Me.cmdColorFondo.Size = New System.Drawing.Size(22, 22)
        Me.cmdColorFondo.TabIndex = 33
        Me.cmdColorFondo.Text = "F"
        Me.cmdColorFondo.UseVisualStyleBackColor = False
        '
        'cmdColorLetra
        '
        Me.cmdColorLetra.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdColorLetra.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdColorLetra.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdColorLetra.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cmdColorLetra.Location = New System.Drawing.Point(196, 11)
        Me.cmdColorLetra.Name = "cmdColorLetra"
        Me.cmdColorLetra.Size = New System.Drawing.Size(22, 22)
        Me.cmdColorLetra.TabIndex = 32
        Me.cmdColorLetra.Text = "F"
        Me.cmdColorLetra.UseVisualStyleBackColor = False
        '
        'cmdSubrayado
        '
        Me.cmdSubrayado.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSubrayado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSubrayado.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdSubrayado.Location = New System.Drawing.Point(117, 11)
        Me.cmdSubrayado.Name = "cmdSubrayado"
        Me.cmdSubrayado.Size = New System.Drawing.Size(22, 22)
        Me.cmdSubrayado.TabIndex = 31
        Me.cmdSubrayado.Text = "S"
        Me.cmdSubrayado.UseVisualStyleBackColor = False
        '
        'cmdNegrita
        '
        Me.cmdNegrita.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdNegrita.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdNegrita.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdNegrita.Location = New System.Drawing.Point(88, 11)
        Me.cmdNegrita.Name = "cmdNegrita"
        Me.cmdNegrita.Size = New System.Drawing.Size(22, 22)
        Me.cmdNegrita.TabIndex = 30
        Me.cmdNegrita.Text = "N"
        Me.cmdNegrita.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(290, 20)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Editar mensaje"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(46, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(421, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "AÑADIR PREGUNTA Y RESPUESTAS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrMovimiento
        '
        Me.tmrMovimiento.Interval = 5
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 555)
        Me.Controls.Add(Me.frNuevaRespuesta)
        Me.Controls.Add(Me.frSeleccionRespuesta)
        Me.Controls.Add(Me.frBotones)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(808, 582)
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Analisis de pacientes"
        Me.Panel1.ResumeLayout(False)
        Me.frEliminar.ResumeLayout(False)
        Me.frEliminar.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.frBotones.ResumeLayout(False)
        Me.frFirmasSolver.ResumeLayout(False)
        Me.frFirmasSolver.PerformLayout()
        Me.frOkCancel.ResumeLayout(False)
        Me.frSeleccionRespuesta.ResumeLayout(False)
        Me.frSeleccionRespuesta.PerformLayout()
        CType(Me.gridPreguntas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridRespuestas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.frNuevaRespuesta.ResumeLayout(False)
        Me.frNuevaRespuesta.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents frEliminar As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmdEliminarProveedor As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelarEliminar As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblNomCliente As System.Windows.Forms.Label
    Friend WithEvents frBotones As System.Windows.Forms.Panel
    Friend WithEvents cmdAyuda As System.Windows.Forms.Button
    Friend WithEvents frFirmasSolver As System.Windows.Forms.GroupBox
    Friend WithEvents PosOption As System.Windows.Forms.RadioButton
    Friend WithEvents optSolver As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents frOkCancel As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdYoutube As System.Windows.Forms.Button
    Friend WithEvents frSeleccionRespuesta As System.Windows.Forms.Panel
    Friend WithEvents gridPreguntas As System.Windows.Forms.DataGridView
    Friend WithEvents EliminarColumnSecond As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents IndiceColumnSecond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodPreguntaColumnSecond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PreguntaColumnSecond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodRespuestaColumnSecond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescripcionColumnSecond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblMensajeEnviado As System.Windows.Forms.Label
    Friend WithEvents lblMovRespuesta As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents frLeyendaRespuesta As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents frLeyendaPregunta As System.Windows.Forms.Panel
    Friend WithEvents cmdBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents gridRespuestas As System.Windows.Forms.DataGridView
    Friend WithEvents Eliminar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents indice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codPregunta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pregunta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codRespuesta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDRespuestaColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PreguntaColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescripcionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResponsableColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EstadoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PregEstadoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdEnviar As System.Windows.Forms.Button
    Friend WithEvents txtRespuestaCliente As System.Windows.Forms.TextBox
    Friend WithEvents lblTitRespuesta As System.Windows.Forms.Label
    Friend WithEvents txtPreguntaCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmdBuscarRespuesta As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBuscaRespuesta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPregunta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents frNuevaRespuesta As System.Windows.Forms.Panel
    Friend WithEvents txtRespuesta As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdColorFondo As System.Windows.Forms.Button
    Friend WithEvents cmdColorLetra As System.Windows.Forms.Button
    Friend WithEvents cmdSubrayado As System.Windows.Forms.Button
    Friend WithEvents cmdNegrita As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents tmrMovimiento As System.Windows.Forms.Timer

End Class
