' Form for creating a node row in a tree table whose name is passed in, or for moving a node under
' a given parent. The constructor stores the context and calls inicio, which builds and colours
' the form and fills the title and node-name boxes. The Load handler then fills the two combo
' boxes. Each accept button gets the next ID from nuevoIdNodo and builds an INSERT from the form
' values. It runs that INSERT through bd.GrabacionBD and through ejecutarComando on a new SQLite
' connection, then closes the form with OK.
Imports Mono.Data.Sqlite
Imports ConexionBD
Imports Comprobaciones
Imports Utilidades
Imports Redimensionar
Imports Listados

Public Class FrmCrearNodos
    Private ut As Utilidades1
    Private empleadoAcceso As PermisosEmpleado.PermisosEmpleado

    Private codCliente As Int64

    ''' <summary>
    ''' Set to True in inicio only when the connection string contains the third or fourth search
    ''' text.
    ''' </summary>
    Private girName As Boolean = False
    Private cPool As String = "CADENA_POOL_INICIAL"
    ''' <summary>
    ''' Written into every INSERT as the parent; set to 0 when chkRaiz is checked, and it stays 0
    ''' for any later action on this form.
    ''' </summary>
    Private IdCategoriaPadre As Integer
    Private TituloDefecto As String = ""
    ''' <summary>
    ''' Assigned only when a previous branch name is given; otherwise it keeps the Integer default
    ''' 0, not the parameter's -1.
    ''' </summary>
    Private idRespuestaAnt As Integer
    Private RamaAnterior As String = ""

    Private bd As ConexionBD.ConexionBD
    Private VersionDefecto As Integer = 0
    Private nom_tabla As String = ""

    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades1, ByVal _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, ByVal _IdCategoriaPadre As Integer, ByVal _tablaArbol As String, _
                   Optional ByVal _codCliente As Int64 = -1, _
                   Optional ByVal _titulo As String = "", _
                   Optional ByVal _nomRamaAnterior As String = "", _
                   Optional ByVal _idRespuestaAnt As Integer = -1)

        bd = _bd
        ut = _ut
        codCliente = _codCliente
        empleadoAcceso = _empleadoAcceso
        IdCategoriaPadre = _IdCategoriaPadre
        TituloDefecto = _titulo
        nom_tabla = _tablaArbol

        If _nomRamaAnterior.Length > 0 Then
            RamaAnterior = _nomRamaAnterior
            idRespuestaAnt = _idRespuestaAnt
        End If
        ' Must run after the fields are set, because inicio reads bd, ut, TituloDefecto and
        ' RamaAnterior.
        inicio()

    End Sub

    ''' <summary>
    ''' Builds its own connection, permissions and Utilidades1 so the form can be opened without a
    ''' caller.
    ''' </summary>
    Public Sub New()

        'para pruebas desde aplicacion
        empleadoAcceso = New PermisosEmpleado.PermisosEmpleado(1, "CADENA_PERMISOS")

        bd = ConexionBD.ConexionBD.AbrirConexion()
        codCliente = 0
        VersionDefecto = 0
        ut = New Utilidades1(bd.conexion, "PARAMETRO_UTILIDADES_1", "PARAMETRO_UTILIDADES_2", "PARAMETRO_UTILIDADES_3", Application.StartupPath)

        'llamada al incluir en un formularios
        inicio()
    End Sub
    Private Sub inicio()

        InitializeComponent()

        Dim r As New Redimensionar.Redimensionar()
        Dim colorF As New Colorear(bd.conexion, ut.disco_num, ut.proc)
        colorF.ColorearFormulario(Me)

        ' The checks run in order and the first match wins; the first two compare in upper case
        ' and the last two in lower case. If none match, cPool keeps its initial value.
        If UCase(bd.conexion.ConnectionString).Contains("CADENA_BUSQUEDA_1") Then
            cPool = "CADENA_POOL_1"
        ElseIf UCase(bd.conexion.ConnectionString).Contains("CADENA_BUSQUEDA_2") Then
            cPool = "CADENA_POOL_2"
        ElseIf LCase(bd.conexion.ConnectionString).Contains("cadena_busqueda_3") Or _
        LCase(bd.conexion.ConnectionString).Contains("cadena_busqueda_4") Then
            girName = True
            cPool = "CADENA_POOL_1"
        End If

        'Nombre del arbol 
        lblTitulo.Text = TituloDefecto
        txtNomNodo.Text = RamaAnterior
    End Sub
#Region "Primera seleccion"
   
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' An empty name leaves the form open and writes nothing.
        If txtNomNodo.Text.Length > 0 Then
            Dim idnodo As Long = nuevoIdNodo()
            If chkRaiz.Checked Then IdCategoriaPadre = 0

            ' Single quotes in the name are doubled, so it's becomes it''s. Both combos are stored
            ' by SelectedIndex, not by text.
            Dim SQL As String = "SQL_INSERTAR " & nom_tabla & " SQL_VALORES_A " & idnodo & "', '" & IdCategoriaPadre & _
                         "', '" & txtNomNodo.Text.Replace("'", "''") & _
                         "', '" & 0 & "', '" & cbPrograma.SelectedIndex & "', '" & cbTipoPrograma.SelectedIndex & " SQL_CIERRE_VALORES" 'insert

            bd.GrabacionBD(SQL)
            ejecutarComando(SQL)
            MsgBox("MENSAJE_REGISTRO_CREADO", vbInformation + vbOKOnly)
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Reads the first row of the last-record query and adds 1 to its ID_NODO. If the last ID is
    ''' 41, this returns 42. If there are no rows or ID_NODO is null, it returns 1.
    ''' </summary>
    Private Function nuevoIdNodo() As Long
        Dim ValorLong As Long = 1
        Dim S_SQL_UltimoRegistro As String = "SQL_ULTIMO_REGISTRO " & nom_tabla & ""
        Dim dts As DataTableReader
        dts = bd.ConsultaBD_DataTableReader(S_SQL_UltimoRegistro)
        If dts.Read() Then
            If IsDBNull(dts("ID_NODO")) = False Then ValorLong = dts("ID_NODO") + 1
        End If
        Return ValorLong
    End Function
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Acts only when a parent above 0 is known; otherwise the click does nothing.
    ''' </summary>
    Private Sub cmdEliminarProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminarProveedor.Click
        'damos de baja el nodo.. 
        If IdCategoriaPadre > 0 Then
            Dim SQL As String = "SQL_ACTUALIZAR " & nom_tabla & " SQL_ASIGNAR_PADRE " & IdCategoriaPadre
            bd.GrabacionBD(SQL)
            ejecutarComando(SQL)
            MsgBox("MENSAJE_REGISTRO_BORRADO", vbInformation + vbOKOnly)
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub FrmCrearNodos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'mostramos valores seleccionados en el programa para crear libros o nodos e info de ello 
        CargarCombos()
    End Sub

#End Region

    ''' <summary>
    ''' Returns True only when at least one row is affected. It returns False when the connection
    ''' fails or no row changes. Using disposes the connection either way.
    ''' </summary>
    Public Function ejecutarComando(ByVal consulta As String) As Boolean
        Dim _resultado As Boolean = False
        Dim conexion As SqliteConnection = Nothing
        If AbrirConexionNuevo(conexion) Then
            Using conexion
                Using cmd As SqliteCommand = New SqliteCommand(consulta, conexion)
                    If cmd.ExecuteNonQuery() > 0 Then
                        _resultado = True
                    End If
                End Using
            End Using
        End If
        Return _resultado
    End Function

    Public Function AbrirConexionNuevo(ByRef conexion As SqliteConnection) As Boolean
        ' This local cPool hides the field chosen in inicio, so the connection always uses this
        ' string.
        Dim cPool As String = "CADENA_CONEXION_PLACEHOLDER"
        conexion = New SqliteConnection(cPool)

        Dim _resultado As Boolean = True
        'intentamos realizar la conexion para modificar datos
        Try
            conexion.Open()
        Catch exc As Exception
            MsgBox(exc.ToString, vbOK)
            _resultado = False
        End Try
        Return _resultado
    End Function
    ''' <summary>
    ''' Same flow as cmdAceptar_Click, but uses the SQL_VALORES_B column list and also writes
    ''' idRespuestaAnt.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'creamos el registro y salimos
        If txtNomNodo.Text.Length = 0 Then Exit Sub
        Dim idnodo As Long = nuevoIdNodo()
        If chkRaiz.Checked Then IdCategoriaPadre = 0
        Dim SQL As String = "SQL_INSERTAR " & nom_tabla & " SQL_VALORES_B " & idnodo & "', '" & IdCategoriaPadre & _
                     "', '" & txtNomNodo.Text.Replace("'", "''") & _
                     "', '" & 0 & "', '" & idRespuestaAnt & _
                     "', '" & cbPrograma.SelectedIndex & "', '" & cbTipoPrograma.SelectedIndex & " SQL_CIERRE_VALORES"
        bd.GrabacionBD(SQL)
        ejecutarComando(SQL)
        MsgBox("MENSAJE_REGISTRO_CREADO", vbInformation + vbOKOnly)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Public Sub CargarCombos()
        cbPrograma.Items.Clear()
        cbPrograma.Items.Add("OPCION_1")
        cbPrograma.Items.Add("PROGRAMA_2")
        cbPrograma.Items.Add("PROGRAMA_3")
        cbPrograma.Items.Add("PROGRAMA_4")

        cbTipoPrograma.Items.Clear()
        ' The comparison ignores case. Any other table gets only the single OPCION_1 entry.
        If nom_tabla.ToLower = "tabla_arbol_1" Then
            cbTipoPrograma.Items.Add("OPCION_1")
            cbTipoPrograma.Items.Add("TIPO_1_2")
            cbTipoPrograma.Items.Add("TIPO_1_3")
            cbTipoPrograma.Items.Add("TIPO_1_4")
        ElseIf nom_tabla.ToLower = "tabla_arbol_2" Then
            cbTipoPrograma.Items.Add("OPCION_1")
            cbTipoPrograma.Items.Add("TIPO_2_2")
            cbTipoPrograma.Items.Add("TIPO_2_3")
            cbTipoPrograma.Items.Add("TIPO_2_4")
        Else
            cbTipoPrograma.Items.Add("OPCION_1")
        End If
        ' Both lists always have at least one item, so index 0 is valid and an INSERT never gets
        ' -1.
        cbPrograma.SelectedIndex = 0
        cbTipoPrograma.SelectedIndex = 0
    End Sub
End Class
