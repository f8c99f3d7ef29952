<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAyuda
    Inherits System.Windows.Forms.Form

    Private _utilities As Utilidades.Utilidades1
    Private _employeePermissions As PermisosEmpleado.PermisosEmpleado
    Private _codigoCliente As Long
    Private _isLoaded As Boolean
    Private _currentPath As String
    Private _esAudio As Boolean
    Private Shared _instance As frmAyuda

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.frSeleccionRespuesta = New System.Windows.Forms.Panel()
        Me.lblTitRespuesta = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.cmdBuscarCliente = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.lblMensajeEnviado = New System.Windows.Forms.Label()
        Me.lblNomCliente = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblConsultaCliente = New System.Windows.Forms.Label()
        Me.frBotones = New System.Windows.Forms.Panel()
        Me.frFirmasSolver = New System.Windows.Forms.GroupBox()
        Me.optSolver = New System.Windows.Forms.RadioButton()
        Me.optTPV = New System.Windows.Forms.RadioButton()
        Me.optMelsarex = New System.Windows.Forms.RadioButton()
        Me.optGratisoft = New System.Windows.Forms.RadioButton()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.frBotonesArbol = New System.Windows.Forms.Panel()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.lblNomArbol = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.cmdCopiarRama = New System.Windows.Forms.Button()
        Me.cmdVerAnterior = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.trvAnterior = New System.Windows.Forms.TreeView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAnterior = New System.Windows.Forms.TextBox()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPregunta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtrespuesta = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cbPrograma = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cbTipoPrograma = New System.Windows.Forms.ComboBox()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.frConsultasAudio = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCodProducto = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtBuscaMensaje = New System.Windows.Forms.TextBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.gridConsultas = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.frTextoAudio = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRespuestaTexto = New System.Windows.Forms.TextBox()
        Me.cmdGrabarRespuestaTexto = New System.Windows.Forms.Button()
        Me.cmdEnviarRespuestaTexto = New System.Windows.Forms.Button()
        Me.cmdCopiarRespuestaTexto = New System.Windows.Forms.Button()
        Me.cmdAdjuntar = New System.Windows.Forms.Button()
        Me.lblAdjunto = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtIdAudio = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNomAudio = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbBoton = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbTipoPrograma = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.txtAudio = New System.Windows.Forms.TextBox()
        Me.txtTextoAudio = New System.Windows.Forms.TextBox()
        Me.cmbVelocidad = New System.Windows.Forms.ComboBox()
        Me.cmdEscuchaPreliminar = New System.Windows.Forms.Button()
        Me.cmdGrabarTextoAudio = New System.Windows.Forms.Button()
        Me.cmdCerrarAudio = New System.Windows.Forms.Button()
        Me.trvEnlaces = New System.Windows.Forms.TreeView()
        Me.trvAudios = New System.Windows.Forms.TreeView()
        Me.frBotonesTexto = New System.Windows.Forms.Panel()
        Me.btnModifcarPregunta = New System.Windows.Forms.Button()
        Me.btnBorrarNodo = New System.Windows.Forms.Button()
        Me.btnBorrarRespuesta = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.frBotonesAudio = New System.Windows.Forms.Panel()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.txtPreguntaCliente = New System.Windows.Forms.TextBox()
        Me.txtRespuestaCliente = New System.Windows.Forms.TextBox()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.lblIdPadre = New System.Windows.Forms.Label()
        Me.lblCodRespuestaAnterior = New System.Windows.Forms.Label()
        Me.lblVistaPrevia = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.frHistEnvios = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.gridHistEnvios = New System.Windows.Forms.DataGridView()
        Me.trvPermisos = New System.Windows.Forms.TreeView()
        Me.IdAudio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoProg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomPrograma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mensaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.programa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Boton = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Texto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaAlta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Borrar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.numEnvio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DireccionEnvio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mostrar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.respCorreo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EliminarEnvio = New System.Windows.Forms.DataGridViewImageColumn()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.tmrMovimiento = New System.Windows.Forms.Timer(Me._components)
        Me.frSeleccionRespuesta.SuspendLayout()
        Me.frBotones.SuspendLayout()
        Me.frFirmasSolver.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.frBotonesArbol.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.frConsultasAudio.SuspendLayout()
        Me.frTextoAudio.SuspendLayout()
        Me.frBotonesTexto.SuspendLayout()
        Me.frBotonesAudio.SuspendLayout()
        Me.frHistEnvios.SuspendLayout()
        CType(Me.gridConsultas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridHistEnvios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.frSeleccionRespuesta.Controls.Add(Me.lblTitRespuesta)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label4)
        Me.frSeleccionRespuesta.Controls.Add(Me.txtEmail)
        Me.frSeleccionRespuesta.Controls.Add(Me.cmdBuscarCliente)
        Me.frSeleccionRespuesta.Controls.Add(Me.Button22)
        Me.frSeleccionRespuesta.Controls.Add(Me.lblMensajeEnviado)
        Me.frSeleccionRespuesta.Controls.Add(Me.lblNomCliente)
        Me.frSeleccionRespuesta.Controls.Add(Me.Label5)
        Me.frSeleccionRespuesta.Controls.Add(Me.lblConsultaCliente)
        Me.frSeleccionRespuesta.Location = New System.Drawing.Point(0, 0)
        Me.frSeleccionRespuesta.Name = "frSeleccionRespuesta"
        Me.frSeleccionRespuesta.Size = New System.Drawing.Size(1420, 100)
        Me.lblTitRespuesta.Location = New System.Drawing.Point(5, 5)
        Me.lblTitRespuesta.Name = "lblTitRespuesta"
        Me.lblTitRespuesta.Size = New System.Drawing.Size(800, 20)
        Me.Label4.Location = New System.Drawing.Point(5, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.Text = "Correo"
        Me.txtEmail.Location = New System.Drawing.Point(80, 30)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(250, 20)
        Me.cmdBuscarCliente.Location = New System.Drawing.Point(335, 29)
        Me.cmdBuscarCliente.Name = "cmdBuscarCliente"
        Me.cmdBuscarCliente.Text = "Buscar"
        Me.Button22.Location = New System.Drawing.Point(415, 29)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(100, 23)
        Me.Button22.Text = "Cargar correo"
        Me.lblMensajeEnviado.Location = New System.Drawing.Point(620, 33)
        Me.lblMensajeEnviado.Name = "lblMensajeEnviado"
        Me.lblMensajeEnviado.Size = New System.Drawing.Size(120, 20)
        Me.lblMensajeEnviado.Text = "Mensaje enviado"
        Me.lblMensajeEnviado.Visible = False
        Me.lblNomCliente.Location = New System.Drawing.Point(5, 58)
        Me.lblNomCliente.Name = "lblNomCliente"
        Me.lblNomCliente.Size = New System.Drawing.Size(400, 20)
        Me.Label5.Location = New System.Drawing.Point(410, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Text = "Cliente localizado"
        Me.Label5.Visible = False
        Me.lblConsultaCliente.Location = New System.Drawing.Point(5, 80)
        Me.lblConsultaCliente.Name = "lblConsultaCliente"
        Me.lblConsultaCliente.Size = New System.Drawing.Size(600, 18)
        Me.frBotones.Controls.Add(Me.frFirmasSolver)
        Me.frBotones.Controls.Add(Me.cmdNuevo)
        Me.frBotones.Controls.Add(Me.Button1)
        Me.frBotones.Controls.Add(Me.Button2)
        Me.frBotones.Controls.Add(Me.Button25)
        Me.frBotones.Controls.Add(Me.PictureBox1)
        Me.frBotones.Controls.Add(Me.PictureBox2)
        Me.frBotones.Controls.Add(Me.Button14)
        Me.frBotones.Controls.Add(Me.Button17)
        Me.frBotones.Controls.Add(Me.Button16)
        Me.frBotones.Controls.Add(Me.Panel1)
        Me.frBotones.Controls.Add(Me.cmdSalir)
        Me.frBotones.Location = New System.Drawing.Point(0, 100)
        Me.frBotones.Name = "frBotones"
        Me.frBotones.Size = New System.Drawing.Size(1420, 60)
        Me.frFirmasSolver.Controls.Add(Me.optSolver)
        Me.frFirmasSolver.Controls.Add(Me.optTPV)
        Me.frFirmasSolver.Controls.Add(Me.optMelsarex)
        Me.frFirmasSolver.Controls.Add(Me.optGratisoft)
        Me.frFirmasSolver.Location = New System.Drawing.Point(5, 2)
        Me.frFirmasSolver.Name = "frFirmasSolver"
        Me.frFirmasSolver.Size = New System.Drawing.Size(420, 50)
        Me.frFirmasSolver.Text = "Programa"
        Me.optSolver.Location = New System.Drawing.Point(10, 20)
        Me.optSolver.Name = "optSolver"
        Me.optSolver.Size = New System.Drawing.Size(95, 24)
        Me.optSolver.Text = "Solver"
        Me.optTPV.Location = New System.Drawing.Point(110, 20)
        Me.optTPV.Name = "optTPV"
        Me.optTPV.Size = New System.Drawing.Size(95, 24)
        Me.optTPV.Text = "TPV"
        Me.optMelsarex.Location = New System.Drawing.Point(210, 20)
        Me.optMelsarex.Name = "optMelsarex"
        Me.optMelsarex.Size = New System.Drawing.Size(95, 24)
        Me.optMelsarex.Text = "Melsarex"
        Me.optGratisoft.Location = New System.Drawing.Point(310, 20)
        Me.optGratisoft.Name = "optGratisoft"
        Me.optGratisoft.Size = New System.Drawing.Size(95, 24)
        Me.optGratisoft.Text = "Gratisoft"
        Me.cmdNuevo.Location = New System.Drawing.Point(430, 15)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(100, 23)
        Me.cmdNuevo.Text = "Nuevo nodo"
        Me.Button1.Location = New System.Drawing.Point(535, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Permisos"
        Me.Button2.Location = New System.Drawing.Point(615, 15)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 23)
        Me.Button2.Text = "Borrar tabla"
        Me.Button25.Location = New System.Drawing.Point(710, 15)
        Me.Button25.Name = "Button25"
        Me.Button25.Text = "Listado"
        Me.PictureBox1.Location = New System.Drawing.Point(800, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.Location = New System.Drawing.Point(830, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.Button14.Location = New System.Drawing.Point(1010, 15)
        Me.Button14.Name = "Button14"
        Me.Button14.Text = "Árbol"
        Me.Button17.Location = New System.Drawing.Point(1090, 15)
        Me.Button17.Name = "Button17"
        Me.Button17.Text = "Texto"
        Me.Button16.Location = New System.Drawing.Point(1170, 15)
        Me.Button16.Name = "Button16"
        Me.Button16.Text = "Audio"
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Location = New System.Drawing.Point(1250, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(75, 50)
        Me.Label16.Location = New System.Drawing.Point(5, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 20)
        Me.Label16.Text = "Ayuda"
        Me.cmdSalir.Location = New System.Drawing.Point(1330, 15)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Text = "Salir"
        Me.frBotonesArbol.Controls.Add(Me.Button24)
        Me.frBotonesArbol.Controls.Add(Me.Button26)
        Me.frBotonesArbol.Controls.Add(Me.Button29)
        Me.frBotonesArbol.Controls.Add(Me.Button30)
        Me.frBotonesArbol.Controls.Add(Me.Button31)
        Me.frBotonesArbol.Controls.Add(Me.Button32)
        Me.frBotonesArbol.Controls.Add(Me.Button33)
        Me.frBotonesArbol.Location = New System.Drawing.Point(5, 165)
        Me.frBotonesArbol.Name = "frBotonesArbol"
        Me.frBotonesArbol.Size = New System.Drawing.Size(600, 30)
        Me.Button24.Location = New System.Drawing.Point(0, 3)
        Me.Button24.Name = "Button24"
        Me.Button24.Tag = "1"
        Me.Button24.Text = "General"
        Me.Button26.Location = New System.Drawing.Point(80, 3)
        Me.Button26.Name = "Button26"
        Me.Button26.Tag = "2"
        Me.Button26.Text = "ECP"
        Me.Button29.Location = New System.Drawing.Point(160, 3)
        Me.Button29.Name = "Button29"
        Me.Button29.Tag = "3"
        Me.Button29.Text = "Money2"
        Me.Button30.Location = New System.Drawing.Point(240, 3)
        Me.Button30.Name = "Button30"
        Me.Button30.Tag = "4"
        Me.Button30.Text = "Alarmas"
        Me.Button31.Location = New System.Drawing.Point(320, 3)
        Me.Button31.Name = "Button31"
        Me.Button31.Tag = "5"
        Me.Button31.Text = "Comprobar"
        Me.Button32.Location = New System.Drawing.Point(400, 3)
        Me.Button32.Name = "Button32"
        Me.Button32.Tag = "6"
        Me.Button32.Text = "Copias"
        Me.Button33.Location = New System.Drawing.Point(480, 3)
        Me.Button33.Name = "Button33"
        Me.Button33.Tag = "7"
        Me.Button33.Text = "Otros"
        Me.lblNomArbol.Location = New System.Drawing.Point(610, 170)
        Me.lblNomArbol.Name = "lblNomArbol"
        Me.lblNomArbol.Size = New System.Drawing.Size(300, 20)
        Me.Label10.Location = New System.Drawing.Point(920, 170)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label15.Location = New System.Drawing.Point(5, 205)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 20)
        Me.Label15.Text = "Preguntas"
        Me.Label17.Location = New System.Drawing.Point(5, 205)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 20)
        Me.Label17.Text = "Audios"
        Me.Label17.Visible = False
        Me.txtBuscar.Location = New System.Drawing.Point(100, 202)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(200, 20)
        Me.cmdBuscar.Location = New System.Drawing.Point(305, 201)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Text = "Buscar"
        Me.Button8.Location = New System.Drawing.Point(385, 201)
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "Limpiar"
        Me.cmdCopiarRama.Location = New System.Drawing.Point(465, 201)
        Me.cmdCopiarRama.Name = "cmdCopiarRama"
        Me.cmdCopiarRama.Size = New System.Drawing.Size(90, 23)
        Me.cmdCopiarRama.Text = "Copiar rama"
        Me.cmdVerAnterior.Location = New System.Drawing.Point(560, 201)
        Me.cmdVerAnterior.Name = "cmdVerAnterior"
        Me.cmdVerAnterior.Size = New System.Drawing.Size(90, 23)
        Me.cmdVerAnterior.Text = "Anteriores"
        Me.Button9.Location = New System.Drawing.Point(655, 201)
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "Paneles"
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Button19)
        Me.Panel3.Controls.Add(Me.trvAnterior)
        Me.Panel3.Location = New System.Drawing.Point(5, 230)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 380)
        Me.Panel3.Visible = False
        Me.Label21.Location = New System.Drawing.Point(5, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(200, 20)
        Me.Label21.Text = "Preguntas anteriores"
        Me.TextBox1.Location = New System.Drawing.Point(5, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(250, 20)
        Me.Button10.Location = New System.Drawing.Point(260, 24)
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Buscar"
        Me.Button19.Location = New System.Drawing.Point(340, 24)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(55, 23)
        Me.Button19.Text = "Cerrar"
        Me.trvAnterior.Location = New System.Drawing.Point(5, 55)
        Me.trvAnterior.Name = "trvAnterior"
        Me.trvAnterior.Size = New System.Drawing.Size(390, 320)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.txtAnterior)
        Me.Panel4.Controls.Add(Me.Button21)
        Me.Panel4.Controls.Add(Me.Button20)
        Me.Panel4.Location = New System.Drawing.Point(410, 230)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(400, 380)
        Me.Panel4.Visible = False
        Me.Label20.Location = New System.Drawing.Point(5, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(200, 20)
        Me.Label20.Text = "Respuesta anterior"
        Me.txtAnterior.Location = New System.Drawing.Point(5, 25)
        Me.txtAnterior.Multiline = True
        Me.txtAnterior.Name = "txtAnterior"
        Me.txtAnterior.Size = New System.Drawing.Size(390, 320)
        Me.Button21.Location = New System.Drawing.Point(5, 350)
        Me.Button21.Name = "Button21"
        Me.Button21.Text = "Copiar"
        Me.Button20.Location = New System.Drawing.Point(85, 350)
        Me.Button20.Name = "Button20"
        Me.Button20.Text = "Cerrar"
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtPregunta)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtrespuesta)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.cbPrograma)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.cbTipoPrograma)
        Me.Panel2.Controls.Add(Me.Button23)
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(405, 230)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(400, 380)
        Me.Panel2.Visible = False
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Pregunta"
        Me.txtPregunta.Location = New System.Drawing.Point(5, 25)
        Me.txtPregunta.Multiline = True
        Me.txtPregunta.Name = "txtPregunta"
        Me.txtPregunta.Size = New System.Drawing.Size(390, 60)
        Me.Label2.Location = New System.Drawing.Point(5, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Respuesta"
        Me.txtrespuesta.Location = New System.Drawing.Point(5, 110)
        Me.txtrespuesta.Multiline = True
        Me.txtrespuesta.Name = "txtrespuesta"
        Me.txtrespuesta.Size = New System.Drawing.Size(390, 120)
        Me.Label22.Location = New System.Drawing.Point(5, 240)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 20)
        Me.Label22.Text = "Programa"
        Me.cbPrograma.Location = New System.Drawing.Point(100, 237)
        Me.cbPrograma.Name = "cbPrograma"
        Me.cbPrograma.Size = New System.Drawing.Size(150, 21)
        Me.Label23.Location = New System.Drawing.Point(5, 267)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 20)
        Me.Label23.Text = "Tipo"
        Me.cbTipoPrograma.Location = New System.Drawing.Point(100, 264)
        Me.cbTipoPrograma.Name = "cbTipoPrograma"
        Me.cbTipoPrograma.Size = New System.Drawing.Size(150, 21)
        Me.Button23.Location = New System.Drawing.Point(260, 263)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(130, 23)
        Me.Button23.Text = "Grabar programa"
        Me.cmdAceptar.Location = New System.Drawing.Point(5, 300)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Text = "Aceptar"
        Me.Button6.Location = New System.Drawing.Point(85, 300)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 23)
        Me.Button6.Text = "Insertar respuesta"
        Me.Button7.Location = New System.Drawing.Point(210, 300)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 23)
        Me.Button7.Text = "Insertar pregunta"
        Me.cmdCancelar.Location = New System.Drawing.Point(5, 330)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Text = "Cancelar"
        Me.Label3.Location = New System.Drawing.Point(90, 333)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(300, 20)
        Me.frConsultasAudio.Controls.Add(Me.Label18)
        Me.frConsultasAudio.Controls.Add(Me.txtCodProducto)
        Me.frConsultasAudio.Controls.Add(Me.Label19)
        Me.frConsultasAudio.Controls.Add(Me.txtBuscaMensaje)
        Me.frConsultasAudio.Controls.Add(Me.Button15)
        Me.frConsultasAudio.Controls.Add(Me.gridConsultas)
        Me.frConsultasAudio.Location = New System.Drawing.Point(610, 170)
        Me.frConsultasAudio.Name = "frConsultasAudio"
        Me.frConsultasAudio.Size = New System.Drawing.Size(600, 500)
        Me.frConsultasAudio.Visible = False
        Me.Label18.Location = New System.Drawing.Point(5, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 20)
        Me.Label18.Text = "Código"
        Me.txtCodProducto.Location = New System.Drawing.Point(70, 5)
        Me.txtCodProducto.Name = "txtCodProducto"
        Me.txtCodProducto.Size = New System.Drawing.Size(100, 20)
        Me.Label19.Location = New System.Drawing.Point(180, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 20)
        Me.Label19.Text = "Mensaje"
        Me.txtBuscaMensaje.Location = New System.Drawing.Point(245, 5)
        Me.txtBuscaMensaje.Name = "txtBuscaMensaje"
        Me.txtBuscaMensaje.Size = New System.Drawing.Size(200, 20)
        Me.Button15.Location = New System.Drawing.Point(515, 4)
        Me.Button15.Name = "Button15"
        Me.Button15.Text = "Cerrar"
        Me.gridConsultas.AllowUserToAddRows = False
        Me.gridConsultas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdAudio, Me.Total, Me.TipoProg, Me.NomPrograma, Me.Mensaje, Me.programa, Me.Boton, Me.Texto, Me.FechaAlta, Me.Borrar})
        Me.gridConsultas.Location = New System.Drawing.Point(5, 35)
        Me.gridConsultas.Name = "gridConsultas"
        Me.gridConsultas.Size = New System.Drawing.Size(590, 460)
        Me.Label14.Location = New System.Drawing.Point(815, 230)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 20)
        Me.Label14.Text = "Texto y audio"
        Me.frTextoAudio.Controls.Add(Me.Label6)
        Me.frTextoAudio.Controls.Add(Me.txtRespuestaTexto)
        Me.frTextoAudio.Controls.Add(Me.cmdGrabarRespuestaTexto)
        Me.frTextoAudio.Controls.Add(Me.cmdEnviarRespuestaTexto)
        Me.frTextoAudio.Controls.Add(Me.cmdCopiarRespuestaTexto)
        Me.frTextoAudio.Controls.Add(Me.cmdAdjuntar)
        Me.frTextoAudio.Controls.Add(Me.lblAdjunto)
        Me.frTextoAudio.Controls.Add(Me.Label9)
        Me.frTextoAudio.Controls.Add(Me.txtIdAudio)
        Me.frTextoAudio.Controls.Add(Me.Button12)
        Me.frTextoAudio.Controls.Add(Me.Label11)
        Me.frTextoAudio.Controls.Add(Me.Button18)
        Me.frTextoAudio.Controls.Add(Me.Label13)
        Me.frTextoAudio.Controls.Add(Me.txtNomAudio)
        Me.frTextoAudio.Controls.Add(Me.Label8)
        Me.frTextoAudio.Controls.Add(Me.cmbBoton)
        Me.frTextoAudio.Controls.Add(Me.Label7)
        Me.frTextoAudio.Controls.Add(Me.cmbTipoPrograma)
        Me.frTextoAudio.Controls.Add(Me.Label12)
        Me.frTextoAudio.Controls.Add(Me.txtMensaje)
        Me.frTextoAudio.Controls.Add(Me.txtAudio)
        Me.frTextoAudio.Controls.Add(Me.txtTextoAudio)
        Me.frTextoAudio.Controls.Add(Me.cmbVelocidad)
        Me.frTextoAudio.Controls.Add(Me.cmdEscuchaPreliminar)
        Me.frTextoAudio.Controls.Add(Me.cmdGrabarTextoAudio)
        Me.frTextoAudio.Controls.Add(Me.cmdCerrarAudio)
        Me.frTextoAudio.Location = New System.Drawing.Point(815, 230)
        Me.frTextoAudio.Name = "frTextoAudio"
        Me.frTextoAudio.Size = New System.Drawing.Size(380, 410)
        Me.frTextoAudio.Visible = False
        Me.Label6.Location = New System.Drawing.Point(5, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 20)
        Me.Label6.Text = "Respuesta de texto"
        Me.txtRespuestaTexto.Location = New System.Drawing.Point(5, 25)
        Me.txtRespuestaTexto.Multiline = True
        Me.txtRespuestaTexto.Name = "txtRespuestaTexto"
        Me.txtRespuestaTexto.Size = New System.Drawing.Size(370, 70)
        Me.cmdGrabarRespuestaTexto.Location = New System.Drawing.Point(5, 100)
        Me.cmdGrabarRespuestaTexto.Name = "cmdGrabarRespuestaTexto"
        Me.cmdGrabarRespuestaTexto.Text = "Grabar"
        Me.cmdEnviarRespuestaTexto.Location = New System.Drawing.Point(85, 100)
        Me.cmdEnviarRespuestaTexto.Name = "cmdEnviarRespuestaTexto"
        Me.cmdEnviarRespuestaTexto.Text = "Enviar"
        Me.cmdCopiarRespuestaTexto.Location = New System.Drawing.Point(165, 100)
        Me.cmdCopiarRespuestaTexto.Name = "cmdCopiarRespuestaTexto"
        Me.cmdCopiarRespuestaTexto.Text = "Copiar"
        Me.cmdAdjuntar.Location = New System.Drawing.Point(245, 100)
        Me.cmdAdjuntar.Name = "cmdAdjuntar"
        Me.cmdAdjuntar.Text = "Adjuntar"
        Me.lblAdjunto.Location = New System.Drawing.Point(5, 127)
        Me.lblAdjunto.Name = "lblAdjunto"
        Me.lblAdjunto.Size = New System.Drawing.Size(370, 18)
        Me.Label9.Location = New System.Drawing.Point(5, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 20)
        Me.Label9.Text = "Audio"
        Me.txtIdAudio.Location = New System.Drawing.Point(80, 147)
        Me.txtIdAudio.Name = "txtIdAudio"
        Me.txtIdAudio.Size = New System.Drawing.Size(60, 20)
        Me.Button12.Location = New System.Drawing.Point(145, 146)
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "Copiar id"
        Me.Label11.Location = New System.Drawing.Point(225, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 20)
        Me.Button18.Location = New System.Drawing.Point(290, 146)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(85, 23)
        Me.Button18.Text = "Editar nodo"
        Me.Label13.Location = New System.Drawing.Point(5, 175)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 20)
        Me.Label13.Text = "Nombre"
        Me.txtNomAudio.Location = New System.Drawing.Point(80, 172)
        Me.txtNomAudio.Name = "txtNomAudio"
        Me.txtNomAudio.Size = New System.Drawing.Size(295, 20)
        Me.Label8.Location = New System.Drawing.Point(5, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 20)
        Me.Label8.Text = "Botón"
        Me.cmbBoton.Location = New System.Drawing.Point(80, 197)
        Me.cmbBoton.Name = "cmbBoton"
        Me.cmbBoton.Size = New System.Drawing.Size(295, 21)
        Me.Label7.Location = New System.Drawing.Point(5, 225)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 20)
        Me.Label7.Text = "Tipo"
        Me.cmbTipoPrograma.Location = New System.Drawing.Point(80, 222)
        Me.cmbTipoPrograma.Name = "cmbTipoPrograma"
        Me.cmbTipoPrograma.Size = New System.Drawing.Size(295, 21)
        Me.Label12.Location = New System.Drawing.Point(5, 250)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 20)
        Me.Label12.Text = "Mensaje"
        Me.txtMensaje.Location = New System.Drawing.Point(80, 247)
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.Size = New System.Drawing.Size(295, 20)
        Me.txtAudio.Location = New System.Drawing.Point(5, 272)
        Me.txtAudio.Multiline = True
        Me.txtAudio.Name = "txtAudio"
        Me.txtAudio.Size = New System.Drawing.Size(370, 40)
        Me.txtTextoAudio.Location = New System.Drawing.Point(5, 315)
        Me.txtTextoAudio.Multiline = True
        Me.txtTextoAudio.Name = "txtTextoAudio"
        Me.txtTextoAudio.Size = New System.Drawing.Size(370, 60)
        Me.cmbVelocidad.Location = New System.Drawing.Point(5, 380)
        Me.cmbVelocidad.Name = "cmbVelocidad"
        Me.cmbVelocidad.Size = New System.Drawing.Size(60, 21)
        Me.cmdEscuchaPreliminar.Location = New System.Drawing.Point(70, 379)
        Me.cmdEscuchaPreliminar.Name = "cmdEscuchaPreliminar"
        Me.cmdEscuchaPreliminar.Text = "Escuchar"
        Me.cmdGrabarTextoAudio.Location = New System.Drawing.Point(150, 379)
        Me.cmdGrabarTextoAudio.Name = "cmdGrabarTextoAudio"
        Me.cmdGrabarTextoAudio.Size = New System.Drawing.Size(90, 23)
        Me.cmdGrabarTextoAudio.Text = "Grabar audio"
        Me.cmdCerrarAudio.Location = New System.Drawing.Point(300, 379)
        Me.cmdCerrarAudio.Name = "cmdCerrarAudio"
        Me.cmdCerrarAudio.Text = "Cerrar"
        Me.trvEnlaces.Location = New System.Drawing.Point(5, 230)
        Me.trvEnlaces.Name = "trvEnlaces"
        Me.trvEnlaces.Size = New System.Drawing.Size(400, 380)
        Me.trvAudios.Location = New System.Drawing.Point(410, 230)
        Me.trvAudios.Name = "trvAudios"
        Me.trvAudios.Size = New System.Drawing.Size(400, 380)
        Me.trvAudios.Visible = False
        Me.frBotonesTexto.Controls.Add(Me.btnModifcarPregunta)
        Me.frBotonesTexto.Controls.Add(Me.btnBorrarNodo)
        Me.frBotonesTexto.Controls.Add(Me.btnBorrarRespuesta)
        Me.frBotonesTexto.Controls.Add(Me.Button3)
        Me.frBotonesTexto.Controls.Add(Me.Button11)
        Me.frBotonesTexto.Location = New System.Drawing.Point(5, 615)
        Me.frBotonesTexto.Name = "frBotonesTexto"
        Me.frBotonesTexto.Size = New System.Drawing.Size(800, 30)
        Me.btnModifcarPregunta.Location = New System.Drawing.Point(0, 3)
        Me.btnModifcarPregunta.Name = "btnModifcarPregunta"
        Me.btnModifcarPregunta.Size = New System.Drawing.Size(120, 23)
        Me.btnModifcarPregunta.Text = "Modificar pregunta"
        Me.btnBorrarNodo.Location = New System.Drawing.Point(125, 3)
        Me.btnBorrarNodo.Name = "btnBorrarNodo"
        Me.btnBorrarNodo.Size = New System.Drawing.Size(100, 23)
        Me.btnBorrarNodo.Text = "Borrar nodo"
        Me.btnBorrarRespuesta.Location = New System.Drawing.Point(230, 3)
        Me.btnBorrarRespuesta.Name = "btnBorrarRespuesta"
        Me.btnBorrarRespuesta.Size = New System.Drawing.Size(110, 23)
        Me.btnBorrarRespuesta.Text = "Borrar respuesta"
        Me.Button3.Location = New System.Drawing.Point(345, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 23)
        Me.Button3.Text = "Responder"
        Me.Button11.Location = New System.Drawing.Point(440, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 23)
        Me.Button11.Text = "Texto y audio"
        Me.frBotonesAudio.Controls.Add(Me.Button28)
        Me.frBotonesAudio.Controls.Add(Me.Button13)
        Me.frBotonesAudio.Location = New System.Drawing.Point(5, 615)
        Me.frBotonesAudio.Name = "frBotonesAudio"
        Me.frBotonesAudio.Size = New System.Drawing.Size(800, 30)
        Me.frBotonesAudio.Visible = False
        Me.Button28.Location = New System.Drawing.Point(0, 3)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(100, 23)
        Me.Button28.Text = "Texto y audio"
        Me.Button13.Location = New System.Drawing.Point(105, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(90, 23)
        Me.Button13.Text = "Consultas"
        Me.txtPreguntaCliente.Location = New System.Drawing.Point(5, 650)
        Me.txtPreguntaCliente.Multiline = True
        Me.txtPreguntaCliente.Name = "txtPreguntaCliente"
        Me.txtPreguntaCliente.Size = New System.Drawing.Size(600, 40)
        Me.txtRespuestaCliente.Location = New System.Drawing.Point(5, 695)
        Me.txtRespuestaCliente.Multiline = True
        Me.txtRespuestaCliente.Name = "txtRespuestaCliente"
        Me.txtRespuestaCliente.Size = New System.Drawing.Size(600, 95)
        Me.cmdEnviar.Location = New System.Drawing.Point(610, 650)
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Text = "Enviar"
        Me.lblIdPadre.Location = New System.Drawing.Point(610, 680)
        Me.lblIdPadre.Name = "lblIdPadre"
        Me.lblIdPadre.Size = New System.Drawing.Size(80, 20)
        Me.lblCodRespuestaAnterior.Location = New System.Drawing.Point(610, 705)
        Me.lblCodRespuestaAnterior.Name = "lblCodRespuestaAnterior"
        Me.lblCodRespuestaAnterior.Size = New System.Drawing.Size(80, 20)
        Me.lblVistaPrevia.Location = New System.Drawing.Point(815, 650)
        Me.lblVistaPrevia.Name = "lblVistaPrevia"
        Me.lblVistaPrevia.Size = New System.Drawing.Size(380, 110)
        Me.Button4.Location = New System.Drawing.Point(815, 765)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 23)
        Me.Button4.Text = "Abrir archivo"
        Me.Button5.Location = New System.Drawing.Point(920, 765)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.Text = "Copiar vista"
        Me.frHistEnvios.Controls.Add(Me.Label48)
        Me.frHistEnvios.Controls.Add(Me.gridHistEnvios)
        Me.frHistEnvios.Location = New System.Drawing.Point(1200, 165)
        Me.frHistEnvios.Name = "frHistEnvios"
        Me.frHistEnvios.Size = New System.Drawing.Size(215, 470)
        Me.Label48.Location = New System.Drawing.Point(5, 5)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(200, 20)
        Me.Label48.Text = "Envíos"
        Me.gridHistEnvios.AllowUserToAddRows = False
        Me.gridHistEnvios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.numEnvio, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DireccionEnvio, Me.Mostrar, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.respCorreo, Me.EliminarEnvio})
        Me.gridHistEnvios.Location = New System.Drawing.Point(5, 25)
        Me.gridHistEnvios.Name = "gridHistEnvios"
        Me.gridHistEnvios.Size = New System.Drawing.Size(205, 440)
        Me.trvPermisos.Location = New System.Drawing.Point(1200, 640)
        Me.trvPermisos.Name = "trvPermisos"
        Me.trvPermisos.Size = New System.Drawing.Size(215, 150)
        Me.IdAudio.HeaderText = "Id"
        Me.IdAudio.Name = "IdAudio"
        Me.Total.HeaderText = "Total"
        Me.Total.Name = "Total"
        Me.TipoProg.HeaderText = "Tipo"
        Me.TipoProg.Name = "TipoProg"
        Me.NomPrograma.HeaderText = "Programa"
        Me.NomPrograma.Name = "NomPrograma"
        Me.Mensaje.HeaderText = "Mensaje"
        Me.Mensaje.Name = "Mensaje"
        Me.programa.HeaderText = "Prog."
        Me.programa.Name = "programa"
        Me.Boton.HeaderText = "Botón"
        Me.Boton.Name = "Boton"
        Me.Texto.HeaderText = "Texto"
        Me.Texto.Name = "Texto"
        Me.FechaAlta.HeaderText = "Alta"
        Me.FechaAlta.Name = "FechaAlta"
        Me.Borrar.HeaderText = "Borrar"
        Me.Borrar.Name = "Borrar"
        Me.numEnvio.DataPropertyName = "COD_HISTENVIO"
        Me.numEnvio.HeaderText = "Nº"
        Me.numEnvio.Name = "numEnvio"
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "FECHA"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "HORA"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Hora"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DireccionEnvio.DataPropertyName = "DIRECCION"
        Me.DireccionEnvio.HeaderText = "Dirección"
        Me.DireccionEnvio.Name = "DireccionEnvio"
        Me.Mostrar.HeaderText = "Ver"
        Me.Mostrar.Name = "Mostrar"
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "TIPO_DESTINATARIO"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.respCorreo.DataPropertyName = "COD_RESPUESTA"
        Me.respCorreo.HeaderText = "Respuesta"
        Me.respCorreo.Name = "respCorreo"
        Me.EliminarEnvio.HeaderText = "Borrar"
        Me.EliminarEnvio.Name = "EliminarEnvio"
        '
        'frmAyuda
        '
        Me.ClientSize = New System.Drawing.Size(1420, 800)
        Me.Controls.Add(Me.frSeleccionRespuesta)
        Me.Controls.Add(Me.frBotones)
        Me.Controls.Add(Me.frBotonesArbol)
        Me.Controls.Add(Me.lblNomArbol)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.cmdCopiarRama)
        Me.Controls.Add(Me.cmdVerAnterior)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.frConsultasAudio)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.frTextoAudio)
        Me.Controls.Add(Me.trvEnlaces)
        Me.Controls.Add(Me.trvAudios)
        Me.Controls.Add(Me.frBotonesTexto)
        Me.Controls.Add(Me.frBotonesAudio)
        Me.Controls.Add(Me.txtPreguntaCliente)
        Me.Controls.Add(Me.txtRespuestaCliente)
        Me.Controls.Add(Me.cmdEnviar)
        Me.Controls.Add(Me.lblIdPadre)
        Me.Controls.Add(Me.lblCodRespuestaAnterior)
        Me.Controls.Add(Me.lblVistaPrevia)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.frHistEnvios)
        Me.Controls.Add(Me.trvPermisos)
        Me.Name = "frmAyuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ayuda"
        Me.frSeleccionRespuesta.ResumeLayout(False)
        Me.frBotones.ResumeLayout(False)
        Me.frFirmasSolver.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.frBotonesArbol.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.frConsultasAudio.ResumeLayout(False)
        Me.frTextoAudio.ResumeLayout(False)
        Me.frBotonesTexto.ResumeLayout(False)
        Me.frBotonesAudio.ResumeLayout(False)
        Me.frHistEnvios.ResumeLayout(False)
        CType(Me.gridConsultas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridHistEnvios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents lblMensajeEnviado As Label
    Friend WithEvents tmrMovimiento As System.Windows.Forms.Timer
    Friend WithEvents cmdBuscarCliente As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents optTPV As RadioButton
    Friend WithEvents frFirmasSolver As GroupBox
    Friend WithEvents optSolver As RadioButton
    Friend WithEvents frBotones As Panel
    Friend WithEvents cmdSalir As Button
    Friend WithEvents cmdNuevo As Button
    Friend WithEvents lblNomCliente As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents frSeleccionRespuesta As Panel
    Friend WithEvents cmdEnviar As Button
    Friend WithEvents txtRespuestaCliente As TextBox
    Friend WithEvents lblTitRespuesta As Label
    Friend WithEvents txtPreguntaCliente As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents trvEnlaces As TreeView
    Friend WithEvents lblIdPadre As Label
    Friend WithEvents lblCodRespuestaAnterior As Label
    Friend WithEvents frHistEnvios As Panel
    Friend WithEvents Label48 As Label
    Friend WithEvents gridHistEnvios As DataGridView
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents optMelsarex As RadioButton
    Friend WithEvents btnBorrarNodo As Button
    Friend WithEvents btnBorrarRespuesta As Button
    Friend WithEvents btnModifcarPregunta As Button
    Friend WithEvents trvPermisos As TreeView
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtrespuesta As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPregunta As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents lblVistaPrevia As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents lblNomArbol As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents frTextoAudio As Panel
    Friend WithEvents cmdGrabarTextoAudio As Button
    Friend WithEvents txtTextoAudio As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Button11 As Button
    Friend WithEvents cmdEscuchaPreliminar As Button
    Friend WithEvents cmdCerrarAudio As Button
    Friend WithEvents txtIdAudio As TextBox
    Friend WithEvents Button12 As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents frConsultasAudio As Panel
    Friend WithEvents gridConsultas As DataGridView
    Friend WithEvents Button15 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents txtAudio As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtMensaje As TextBox
    Friend WithEvents cmbBoton As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbTipoPrograma As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Button14 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents trvAudios As TreeView
    Friend WithEvents txtNomAudio As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Button18 As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents IdAudio As DataGridViewTextBoxColumn
    Friend WithEvents Total As DataGridViewTextBoxColumn
    Friend WithEvents TipoProg As DataGridViewTextBoxColumn
    Friend WithEvents NomPrograma As DataGridViewTextBoxColumn
    Friend WithEvents Mensaje As DataGridViewTextBoxColumn
    Friend WithEvents programa As DataGridViewTextBoxColumn
    Friend WithEvents Boton As DataGridViewTextBoxColumn
    Friend WithEvents Texto As DataGridViewTextBoxColumn
    Friend WithEvents FechaAlta As DataGridViewTextBoxColumn
    Friend WithEvents Borrar As DataGridViewImageColumn
    Friend WithEvents cmbVelocidad As ComboBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txtCodProducto As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents txtBuscaMensaje As TextBox
    Friend WithEvents cmdGrabarRespuestaTexto As Button
    Friend WithEvents cmdEnviarRespuestaTexto As Button
    Friend WithEvents cmdCopiarRespuestaTexto As Button
    Friend WithEvents txtRespuestaTexto As TextBox
    Friend WithEvents cmdVerAnterior As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button19 As Button
    Friend WithEvents trvAnterior As TreeView
    Friend WithEvents Label21 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button21 As Button
    Friend WithEvents txtAnterior As TextBox
    Friend WithEvents Button20 As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents txtBuscar As TextBox
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents frBotonesTexto As Panel
    Friend WithEvents frBotonesAudio As Panel
    Friend WithEvents Button28 As Button
    Friend WithEvents frBotonesArbol As Panel
    Friend WithEvents Button30 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents Button33 As Button
    Friend WithEvents Button31 As Button
    Friend WithEvents Button32 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents lblConsultaCliente As Label
    Friend WithEvents Button10 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents cmdCopiarRama As Button
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents cbTipoPrograma As ComboBox
    Friend WithEvents cbPrograma As ComboBox
    Friend WithEvents Button23 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents cmdAdjuntar As Button
    Friend WithEvents lblAdjunto As Label
    Friend WithEvents Button25 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents numEnvio As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DireccionEnvio As DataGridViewTextBoxColumn
    Friend WithEvents Mostrar As DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents respCorreo As DataGridViewTextBoxColumn
    Friend WithEvents EliminarEnvio As DataGridViewImageColumn

    Private _bindingEnlaces As BindingSource
    Private _dateFormat As String
    Private _historialId As Long
    Private _consultaId As Long
    Private _animationTarget As Point
    Private _currentScale As Double
    Private _targetScale As Double
    Private _moveStep As Integer
    Private _isMoving As Boolean
    Private _greetByEmail As Boolean
    Private _selectedQuestion As String
    Private _respuestaActual As String
    Private _isNewRecord As Boolean
    Private _isSending As Boolean
    Private _database As ConexionBD.ConexionBD
    Private _bindingAudios As BindingSource
    Private _rootNodeName As String
    Private _previewMode As String
    Private _hasLoaded As Boolean
    Private _categoriesDataSet As DataSet
    Private _dataSet As DataSet
    Private _answersTable As DataTable
    Private _audioData As DataSet
    Private _audioTable As DataTable
    Public lstCategoria As List(Of frmAyuda.Categoria)
    Private _selectionHandled As Boolean
    Private _selectedCategoryId As Integer
    Private _treeTableName As String
    Private _condicionArbol As String
    Private _answerTableName As String
    Private _permissionKeys As String
    Private _audioOrigin As Integer
    Private _programDescription As String
    Private _audioStatus As String
    Private _attachmentCount As Integer
    Private _copyBranchMarked As Boolean
    Private _copyBranchId As Integer
    Private _adjuntos As List(Of String)
    Private _previousBranchName As String
    Private _previousAnswerId As Integer
    Private _nodosCargados As List(Of TreeNode)
End Class
