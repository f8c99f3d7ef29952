' A Windows Forms window that loads a category tree from a SQLite table and shows it in
' trvEnlaces, and builds a second tree the same way from _audioData into trvAudios. On load it
' styles controls and may load client details. LoadProgramData then chooses the table, answer
' table, caption and condition from _selectedCategoryId, fills _dataSet and rebuilds the combo
' lists. Next, LoadLinkNodes walks the rows recursively by parent id. Each node's Tag holds a
' Categoria made from its row, and the colouring methods read its answer, text and audio ids.
' Numeric constants come from EmbeddedDataReader and text from EmbeddedStringReader.
Imports System.IO 'Para leer y escribir ficheros
Imports System.Data.SqlClient
Imports Mono.Data.Sqlite
Imports EnvioEmail.Email
Imports Utilidades.Aplicacion
Imports EmbeddedResources

Partial Public Class frmAyuda
    Inherits Form

    ''' <summary>
    ''' The host opens this window with its connection, utilities and signed-in employee, as it
    ''' opens frmPrincipal; a client code above 0 loads that client's address and name.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, _
                  _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, _
                  Optional _codCliente As Long = -1)
        ' The collaborators and the values the code reads are set before the controls exist.
        _database = _bd
        _utilities = _ut
        _employeePermissions = _empleadoAcceso
        _codigoCliente = _codCliente
        ' _isLoaded records only whether a connection object was passed in, and OnFormLoad
        ' branches on it.
        _isLoaded = _bd IsNot Nothing
        ' The employee's permission keys, which the permission tree is built from.
        _permissionKeys = _empleadoAcceso.permisos
        _bindingEnlaces = New BindingSource
        InitializeComponent()
        ' Colorear takes the connection plus the utilities' disk number and process. It runs after
        ' InitializeComponent because it recolours controls that must already exist.
        Dim colorF As New Redimensionar.Colorear(_database.conexion, _utilities.disco_num, _utilities.proc)
        colorF.ColorearFormulario(Me)
    End Sub

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' _instance is cleared on every close, whatever the close reason.
        _instance = Nothing
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' DialogResult is an embedded integer cast to the enum. It is set before Close so a caller
        ' that used ShowDialog can read it afterwards.
        DialogResult = CType(EmbeddedDataReader.ReadInt32(5640), System.Windows.Forms.DialogResult)
        Close()
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        lblNomArbol.BackColor = Color.Yellow
        Button14.BackColor = Color.DarkBlue
        Button17.BackColor = Color.DarkRed
        Button16.BackColor = Color.DarkGreen
        Button14.ForeColor = Color.White
        Button17.ForeColor = Color.White
        Button16.ForeColor = Color.White
        lblIdPadre.Tag = EmbeddedDataReader.ReadInt32(5644)
        frFirmasSolver.Visible = EmbeddedDataReader.ReadInt32(5648) <> 0
        ' With no connection, the embedded value alone decides. With one, the test passes only
        ' when the connection's idCliente equals an embedded value. When it passes, _hasLoaded and
        ' the frame's visibility are overwritten from embedded values and the frame is
        ' highlighted.
        If If(Not _isLoaded, EmbeddedDataReader.ReadInt32(5656), If(_database.idCliente = EmbeddedDataReader.ReadInt32(5652), 1, 0)) <> 0 Then
            _hasLoaded = EmbeddedDataReader.ReadInt32(5660) <> 0
            frFirmasSolver.Visible = EmbeddedDataReader.ReadInt32(5664) <> 0
            frFirmasSolver.BackColor = Color.Yellow
        End If
        ' The order matters: LoadProgramData sets _treeTableName and fills _dataSet, and both the
        ' combo lists and LoadLinkNodes depend on them.
        colorcarPaneles()
        ResetState()
        ClearFields()
        ' The constructor's default client code of -1 is compared with an embedded threshold, so
        ' the client is loaded only when a code above it was passed.
        If _codigoCliente > EmbeddedDataReader.ReadInt32(5668) Then LoadClientInfo()
        LoadProgramData()
        ' The walk starts from an embedded root parent id with no parent node, so the first level
        ' of rows becomes root nodes of trvEnlaces.
        LoadLinkNodes(EmbeddedDataReader.ReadInt32(5672), Nothing)
        LoadTreeData()
        LoadAudioNodes(EmbeddedDataReader.ReadInt32(5676), Nothing)
        ResetView()
        ' The answer box's position is captured once the layout steps above have run.
        _animationTarget = txtRespuestaCliente.Location
        If _codigoCliente > EmbeddedDataReader.ReadInt32(5680) Then LoadSendHistory()
    End Sub

    ''' <summary>
    ''' cbPrograma always gets the same four entries. cbTipoPrograma gets four entries for either of
    ''' two embedded table names, compared in lower case, and one entry otherwise. The entry at
    ''' offset 6934 comes first in every list.
    ''' </summary>
    Public Sub CargarCombosEnlaces()
        cbPrograma.Items.Clear()
        cbPrograma.Items.Add(EmbeddedStringReader.ReadString(6934))
        cbPrograma.Items.Add(EmbeddedStringReader.ReadString(6945))
        cbPrograma.Items.Add(EmbeddedStringReader.ReadString(6968))
        cbPrograma.Items.Add(EmbeddedStringReader.ReadString(6983))
        cbTipoPrograma.Items.Clear()
        If _treeTableName.ToLower() = EmbeddedStringReader.ReadString(7002) Then
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(6934))
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(7039))
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(7046))
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(7061))
        ElseIf _treeTableName.ToLower() = EmbeddedStringReader.ReadString(7072) Then
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(6934))
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(7113))
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(7138))
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(7155))
        Else
            cbTipoPrograma.Items.Add(EmbeddedStringReader.ReadString(6934))
        End If
        ' Both indexes come from embedded values and must be below the item count of their list,
        ' or the assignment throws ArgumentOutOfRangeException; in the one-entry branch only index
        ' 0 fits.
        cbPrograma.SelectedIndex = EmbeddedDataReader.ReadInt32(5700)
        cbTipoPrograma.SelectedIndex = EmbeddedDataReader.ReadInt32(5704)
    End Sub

    ''' <summary>
    ''' Depth-first build: rows whose parent column equals idPadre become children, and each row's
    ''' own id is then passed down as the next idPadre. The parent links in the data must form a
    ''' tree, because the recursion keeps no record of visited ids.
    ''' </summary>
    Private Sub LoadLinkNodes(idPadre As Integer, nodoPadre As TreeNode)
        Dim vista As New DataView(_dataSet.Tables(EmbeddedStringReader.ReadString(7166)))
        ' The filter expression joins the parent column's name, an embedded string and idPadre as
        ' text.
        vista.RowFilter = _dataSet.Tables(EmbeddedStringReader.ReadString(7166)).Columns(EmbeddedStringReader.ReadString(7187)).ColumnName & EmbeddedStringReader.ReadString(7220) & idPadre.ToString()
        For Each fila As DataRowView In vista
            Dim idRelacion As Integer = EmbeddedDataReader.ReadInt32(5708)
            ' The null test yields 1 or 0 and is compared with an embedded value. When they match,
            ' the column is parsed; otherwise the embedded default from the line above stays.
            ' idAdjunto below follows the same pattern.
            If If(IsDBNull(fila(EmbeddedStringReader.ReadString(3359))), 1, 0) = EmbeddedDataReader.ReadInt32(5712) Then idRelacion = Integer.Parse(fila(EmbeddedStringReader.ReadString(3359)).ToString())
            Dim idAdjunto As Integer = EmbeddedDataReader.ReadInt32(5716)
            If If(IsDBNull(fila(EmbeddedStringReader.ReadString(7227))), 1, 0) = EmbeddedDataReader.ReadInt32(5720) Then idAdjunto = Integer.Parse(fila(EmbeddedStringReader.ReadString(7227)).ToString())
            Dim nodo As New TreeNode()
            nodo.Text = fila(EmbeddedStringReader.ReadString(7242)).ToString().Trim()
            ' Text and Name both hold the trimmed name, so the node can also be found by key in
            ' its collection.
            nodo.Name = fila(EmbeddedStringReader.ReadString(7242)).ToString().Trim()
            ' The other seven values are parsed with Integer.Parse without a null check, so an
            ' empty or non-numeric value in those columns throws.
            nodo.Tag = New Categoria(Integer.Parse(fila(EmbeddedStringReader.ReadString(7265)).ToString()), Integer.Parse(fila(EmbeddedStringReader.ReadString(7187)).ToString()), fila(EmbeddedStringReader.ReadString(7242)).ToString().Trim(), Integer.Parse(fila(EmbeddedStringReader.ReadString(7288)).ToString()), Integer.Parse(fila(EmbeddedStringReader.ReadString(7305)).ToString()), idRelacion, idAdjunto, Integer.Parse(fila(EmbeddedStringReader.ReadString(3553)).ToString()), Integer.Parse(fila(EmbeddedStringReader.ReadString(7328)).ToString()))
            ' A node without a parent node belongs at the root of the TreeView.
            If nodoPadre Is Nothing Then
                trvEnlaces.Nodes.Add(nodo)
            Else
                nodoPadre.Nodes.Add(nodo)
            End If
            LoadLinkNodes(Integer.Parse(fila(EmbeddedStringReader.ReadString(7265)).ToString()), nodo)
        Next
        ' This runs at the end of every call, recursive ones included, so the top nodes and their
        ' subtrees are recoloured once per level. The last call after the root loop leaves the
        ' final colours.
        ColorTopNodes()
    End Sub

    ''' <summary>
    ''' Later rules override earlier ones. For example, a node whose idRespuesta and idAudio both
    ''' pass their thresholds ends up dark blue, while one with only idAudio ends up dark green.
    ''' </summary>
    Private Sub ColorTopNodes()
        For Each nodo As TreeNode In trvEnlaces.Nodes
            Dim categoria As Categoria = CType(nodo.Tag, Categoria)
            If categoria.idRespuesta > EmbeddedDataReader.ReadInt32(5724) Or categoria.idTexto > EmbeddedDataReader.ReadInt32(5728) Then nodo.ForeColor = Color.DarkRed
            If categoria.idAudio > EmbeddedDataReader.ReadInt32(5732) Then
                nodo.ForeColor = Color.DarkGreen
            End If
            If categoria.idRespuesta > EmbeddedDataReader.ReadInt32(5736) And categoria.idAudio > EmbeddedDataReader.ReadInt32(5740) Then nodo.ForeColor = Color.DarkBlue
            ' ColorSubtree repeats the tests without idTexto. A red colour set from idTexto
            ' therefore stays unless an audio or answer rule overrides it.
            ColorSubtree(nodo)
        Next
    End Sub

    ''' <summary>
    ''' Each child is coloured in the loop and then again at the start of its own recursive call
    ''' with the same rules, so the result matches a single pass.
    ''' </summary>
    Private Sub ColorSubtree(nodo As TreeNode)
        Dim categoria As Categoria = CType(nodo.Tag, Categoria)
        If categoria.idRespuesta > EmbeddedDataReader.ReadInt32(5744) Then nodo.ForeColor = Color.DarkRed
        If categoria.idAudio > EmbeddedDataReader.ReadInt32(5748) Then nodo.ForeColor = Color.DarkGreen
        If categoria.idRespuesta > EmbeddedDataReader.ReadInt32(5752) And categoria.idAudio > EmbeddedDataReader.ReadInt32(5756) Then nodo.ForeColor = Color.DarkBlue
        If nodo.Nodes.Count > EmbeddedDataReader.ReadInt32(5760) Then
            For Each hijo As TreeNode In nodo.Nodes
                Dim categoriaHijo As Categoria = CType(hijo.Tag, Categoria)
                If categoriaHijo.idRespuesta > EmbeddedDataReader.ReadInt32(5764) Then hijo.ForeColor = Color.DarkRed
                If categoriaHijo.idAudio > EmbeddedDataReader.ReadInt32(5768) Then hijo.ForeColor = Color.DarkGreen
                If categoriaHijo.idRespuesta > EmbeddedDataReader.ReadInt32(5772) And categoriaHijo.idAudio > EmbeddedDataReader.ReadInt32(5776) Then hijo.ForeColor = Color.DarkBlue
                ColorSubtree(hijo)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Post-order walk: all children are visited before the node's own Categoria is read, and
    ''' marcar is passed down unchanged.
    ''' </summary>
    Private Sub VisitNodes(nodo As TreeNode, marcar As Boolean)
        Dim categoria As Categoria
        If nodo.Nodes.Count > EmbeddedDataReader.ReadInt32(5780) Then
            For Each hijo As TreeNode In nodo.Nodes
                VisitNodes(hijo, marcar)
            Next
        End If
        categoria = CType(nodo.Tag, Categoria)
    End Sub

    Private Sub LoadProgramData()
        Dim consulta As String
        Dim adaptador As SqliteDataAdapter
        ' Only offsets 0 to 6 set the fields. Any other value leaves the previous values, and on
        ' first use _treeTableName stays Nothing, so ToLower in CargarCombosEnlaces would throw.
        Select Case _selectedCategoryId - EmbeddedDataReader.ReadInt32(5784)
            ' The embedded base is subtracted first. For example, a _selectedCategoryId two above
            ' the base selects case 2.
            Case 0
                _treeTableName = EmbeddedStringReader.ReadString(7002)
                _answerTableName = EmbeddedStringReader.ReadString(7353)
                lblNomArbol.Text = EmbeddedStringReader.ReadString(7388)
                _condicionArbol = EmbeddedStringReader.ReadString(7409)
            Case 1
                _treeTableName = EmbeddedStringReader.ReadString(7072)
                _answerTableName = EmbeddedStringReader.ReadString(7444)
                lblNomArbol.Text = EmbeddedStringReader.ReadString(7483)
                _condicionArbol = EmbeddedStringReader.ReadString(7520)
            Case 2
                _treeTableName = EmbeddedStringReader.ReadString(7559)
                _answerTableName = EmbeddedStringReader.ReadString(7600)
                lblNomArbol.Text = EmbeddedStringReader.ReadString(7639)
                _condicionArbol = EmbeddedStringReader.ReadString(7674)
            Case 3
                _treeTableName = EmbeddedStringReader.ReadString(7713)
                _answerTableName = EmbeddedStringReader.ReadString(7754)
                lblNomArbol.Text = EmbeddedStringReader.ReadString(7793)
                _condicionArbol = EmbeddedStringReader.ReadString(7822)
            Case 4
                _treeTableName = EmbeddedStringReader.ReadString(7861)
                _answerTableName = EmbeddedStringReader.ReadString(7902)
                lblNomArbol.Text = EmbeddedStringReader.ReadString(7941)
                _condicionArbol = EmbeddedStringReader.ReadString(7978)
            Case 5
                _treeTableName = EmbeddedStringReader.ReadString(8017)
                _answerTableName = EmbeddedStringReader.ReadString(8058)
                lblNomArbol.Text = EmbeddedStringReader.ReadString(8097)
                _condicionArbol = EmbeddedStringReader.ReadString(8148)
            Case 6
                _treeTableName = EmbeddedStringReader.ReadString(8187)
                _answerTableName = EmbeddedStringReader.ReadString(8228)
                lblNomArbol.Text = EmbeddedStringReader.ReadString(8267)
                _condicionArbol = EmbeddedStringReader.ReadString(8292)
        End Select
        ' The query is built by concatenation around _treeTableName, which only ever receives
        ' embedded strings from the cases above.
        consulta = EmbeddedStringReader.ReadString(8331) & _treeTableName & EmbeddedStringReader.ReadString(9115)
        adaptador = New SqliteDataAdapter(consulta, _database.conexion)
        ' A new DataSet is made on each call and Reset clears it. Fill then creates the table
        ' under the same embedded name that LoadLinkNodes and LoadAudioNodes read.
        _dataSet = New DataSet(EmbeddedStringReader.ReadString(9232))
        _dataSet.Reset()
        adaptador.Fill(_dataSet, EmbeddedStringReader.ReadString(7166))
        ' The combos are rebuilt here because their lists depend on the _treeTableName just
        ' chosen.
        CargarCombosEnlaces()
    End Sub

    ''' <summary>
    ''' Same recursive walk as LoadLinkNodes, over _audioData and into trvAudios.
    ''' </summary>
    Private Sub LoadAudioNodes(idPadre As Integer, nodoPadre As TreeNode)
        Dim vista As New DataView(_audioData.Tables(EmbeddedStringReader.ReadString(7166)))
        vista.RowFilter = _audioData.Tables(EmbeddedStringReader.ReadString(7166)).Columns(EmbeddedStringReader.ReadString(7187)).ColumnName & EmbeddedStringReader.ReadString(7220) & idPadre.ToString()
        For Each fila As DataRowView In vista
            Dim idRelacion As Integer = EmbeddedDataReader.ReadInt32(5788)
            If If(IsDBNull(fila(EmbeddedStringReader.ReadString(3359))), 1, 0) = EmbeddedDataReader.ReadInt32(5792) Then idRelacion = Integer.Parse(fila(EmbeddedStringReader.ReadString(3359)).ToString())
            Dim nodo As New TreeNode()
            ' The node text is the trimmed name plus an embedded separator and idRelacion. Unlike
            ' the link nodes, no Name is set.
            nodo.Text = fila(EmbeddedStringReader.ReadString(7242)).ToString().Trim() & EmbeddedStringReader.ReadString(9257) & CStr(idRelacion)
            ' The last three Categoria values are embedded constants rather than row columns, and
            ' there is no attachment lookup.
            nodo.Tag = New Categoria(Integer.Parse(fila(EmbeddedStringReader.ReadString(7265)).ToString()), Integer.Parse(fila(EmbeddedStringReader.ReadString(7187)).ToString()), fila(EmbeddedStringReader.ReadString(7242)).ToString().Trim(), Integer.Parse(fila(EmbeddedStringReader.ReadString(7288)).ToString()), Integer.Parse(fila(EmbeddedStringReader.ReadString(7305)).ToString()), idRelacion, EmbeddedDataReader.ReadInt32(5796), EmbeddedDataReader.ReadInt32(5800), EmbeddedDataReader.ReadInt32(5804))
            If nodoPadre Is Nothing Then
                trvAudios.Nodes.Add(nodo)
            Else
                nodoPadre.Nodes.Add(nodo)
            End If
            LoadAudioNodes(Integer.Parse(fila(EmbeddedStringReader.ReadString(7265)).ToString()), nodo)
        Next
        ' As with ColorTopNodes, this runs after every level of the recursion.
        ColorAudioNodes()
    End Sub

End Class
