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
    Private _elapsedTicks As Long
    Private _audioId As Long
    Private _dragStartPoint As Point
    Private _currentScale As Double
    Private _targetScale As Double
    Private _moveStep As Integer
    Private _isMoving As Boolean
    Private _hasCliente As Boolean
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
    Private _audioPath As String
    Private _condicionArbol As String
    Private _answerTableName As String
    Private _currentAnswer As String
    Private _currentAnswerId As Integer
    Private _audioFileName As String
    Private _audioStatus As String
    Private _attachmentCount As Integer
    Private _esNuevo As Boolean
    Private _anchoMinimo As Integer
    Private _adjuntos As List(Of String)
    Private _attachmentPath As String
    Private _maxRetries As Integer
    Private _nodosCargados As List(Of TreeNode)
End Class
