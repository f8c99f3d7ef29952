' Partial form code that loads help-tree rows and client details from the database into the form,
' colours tree nodes by what each category holds, and opens the dialog for adding child nodes.
' LoadTreeData sets the tree and answer table names, the tree label and the condition string from
' _selectedCategoryId. OnAddNodeClick reads _treeTableName, so LoadTreeData must run before a node
' is added. Client queries are filtered by _codigoCliente, and also by the client and store ids on
' _database when those are positive.
Option Strict Off
Imports Mono.Data.Sqlite
Imports ConexionBD.ConexionBD
Imports Redimensionar
Imports System.Speech.Synthesis
Imports EnvioEmail
Imports Comprobaciones.Comprobaciones
Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Colours each top-level node of trvAudios. The three checks run in order and the last match
    ''' wins: answer only gives dark red, audio only gives dark green, and both give dark blue. A
    ''' category with neither keeps its current colour. Every node's Tag must hold a Categoria,
    ''' because a Nothing tag fails when idRespuesta is read.
    ''' </summary>
    Private Sub ColorAudioNodes()
        Dim node As TreeNode
        For Each node In trvAudios.Nodes
            Dim categoria As Categoria = node.Tag
            If categoria.idRespuesta > 0 Then node.ForeColor = Color.DarkRed
            If categoria.idAudio > 0 Then
                node.ForeColor = Color.DarkGreen
            End If
            ' Example: idRespuesta 3 and idAudio 7 turn the node red, then green, then blue, so
            ' blue is the final colour.
            If categoria.idRespuesta > 0 And categoria.idAudio > 0 Then
                node.ForeColor = Color.DarkBlue
            End If
            ' ColorNodeTree applies the same rule to this node again before it moves on to the
            ' children.
            Call ColorNodeTree(node)
        Next
    End Sub
    ''' <summary>
    ''' Applies the same red, green and blue precedence as ColorAudioNodes, first to the given node
    ''' and then to each direct child.
    ''' </summary>
    Private Sub ColorNodeTree(ByVal node As TreeNode)
        Dim categoria As Categoria = node.Tag

        If categoria.idRespuesta > 0 Then node.ForeColor = Color.DarkRed
        If categoria.idAudio > 0 Then node.ForeColor = Color.DarkGreen
        If categoria.idRespuesta > 0 And categoria.idAudio > 0 Then node.ForeColor = Color.DarkBlue
        ' This colours the node and its direct children here. Each child is then passed to
        ' ColorSubtree.
        If node.Nodes.Count > 0 Then
            For Each nodo As TreeNode In node.Nodes
                Dim categoria2 As Categoria = nodo.Tag
                If categoria2.idRespuesta > 0 Then nodo.ForeColor = Color.DarkRed
                If categoria2.idAudio > 0 Then nodo.ForeColor = Color.DarkGreen
                If categoria2.idRespuesta > 0 And categoria2.idAudio > 0 Then nodo.ForeColor = Color.DarkBlue
                Call ColorSubtree(nodo)
            Next
        End If

    End Sub
    Private Sub LoadTreeData()
        Dim consulta_sql As String
        ' Maps _selectedCategoryId values 1 to 7 to a tree table, an answer table, a label and a
        ' condition string. Any other value leaves all four with whatever they held before.
        Select Case _selectedCategoryId
            Case 1
                _treeTableName = gc360
                _answerTableName = gcAyudaGeneral
                lblNomArbol.Text = tit_ArbolGeneral
                _condicionArbol = "G"
            Case 2
                _treeTableName = gc360
                _answerTableName = gcAyudaECP
                lblNomArbol.Text = tit_ArbolECP
                _condicionArbol = "E"
            Case 3
                _treeTableName = gc360
                _answerTableName = gcAyudaMoney2
                lblNomArbol.Text = tit_ArbolMoney2
                _condicionArbol = "M"
            Case 4
                _treeTableName = gc360
                _answerTableName = gcAyudaAlarmas
                lblNomArbol.Text = tit_ArbolAlarmas
                _condicionArbol = "A"
            Case 5
                _treeTableName = gcComprobar
                _answerTableName = gcComprobarAyuda
                lblNomArbol.Text = TitComprobarAyuda
                _condicionArbol = "C"
            Case 6
                _treeTableName = gcAyudaCopiaSeg
                _answerTableName = gcAyudaCopiaSeg
                lblNomArbol.Text = tit_ArbolNtGeneral
                _condicionArbol = "CS"
            Case 7
                _treeTableName = EmbeddedResources.EmbeddedStringReader.ReadString(8187)
                _answerTableName = EmbeddedResources.EmbeddedStringReader.ReadString(8228)
                lblNomArbol.Text = EmbeddedResources.EmbeddedStringReader.ReadString(8267)
                _condicionArbol = EmbeddedResources.EmbeddedStringReader.ReadString(8292)

        End Select
        ' The condition string set above is used as the table name, and rows whose id is 0 are
        ' left out.
        consulta_sql = "select * from " & _condicionArbol & " where id<>0"
        Dim adaptador As New SqliteDataAdapter(consulta_sql, _database.conexion)
        ' Each call builds a new DataSet, so rows from the previously chosen tree are not kept.
        ' Fill puts the result into the table named by TablaArboles.
        _audioData = New DataSet("Datos")
        _audioData.Reset()
        adaptador.Fill(_audioData, TablaArboles)
    End Sub
    Private Sub LoadClientInfo()

        Dim consulta_sql As String = sqlSelcliente
        If _database.idCliente > 0 Then
            consulta_sql = consulta_sql + " and iddalvavelware=" + CStr(_database.idCliente)
            If _database.tienda > 0 Then consulta_sql = consulta_sql + " and tienda=" + CStr(_database.tienda)
        End If

        ' Joins the client's phone rows to the client row for _codigoCliente.
        Dim consulta As String = "SELECT clientes.*, clientestelefonos.*, clientestelefonos.Email" &
            " FROM clientestelefonos INNER JOIN clientes ON clientestelefonos.Codigo = clientes.Codigo" &
            " Where ClientesTelefonos.Codigo=" + CStr(_codigoCliente)

        ' The store filter is added only when the client id is positive and the store is positive
        ' too.
        If _database.idCliente > 0 Then
            consulta = consulta & " and clientes.iddalvavelware=" & _database.idCliente
            If _database.tienda > 0 Then consulta = consulta & " and clientes.tienda=" & _database.tienda
        End If
        Dim datos As DataTableReader
        datos = _database.ConsultaBD_DataTableReader(consulta)
        ' Only the first joined row is read. A null email becomes empty text, and each surname is
        ' appended with its gcApellido prefix only when it is not null.
        If datos.Read Then
            txtEmail.Text = Trim(IIf(IsDBNull(datos("email")), "", datos("email")))
            lblNomCliente.Text = gcMellenor & datos("Nombre") & IIf(IsDBNull(datos("Apellido1")), "", gcApellido & datos("Apellido1")) & IIf(IsDBNull(datos("Apellido2")), "", gcApellido & datos("Apellido2"))
            lblNomCliente.Tag = datos("telefono")
            If frFirmasSolver.Visible Then SelectProgramOption(datos("Codigo"), IIf(IsDBNull(datos("telefono")), "", datos("telefono")))
        Else
            txtEmail.Text = ""
            lblNomCliente.Text = gcNoCliente
            lblNomCliente.Tag = 0
        End If
        ' Set whether or not a client was found.
        _greetByEmail = gcTrue
    End Sub
    ''' <summary>
    ''' Stretches the answer-selection panel across the whole client width, then titles it with
    ''' gcRespuesta_Seleccionada followed by the loaded answer.
    ''' </summary>
    Public Sub colorcarPaneles()
        frSeleccionRespuesta.Width = Me.ClientSize.Width
        frSeleccionRespuesta.Left = 0

        _respuestaActual = LoadAnswerText()

        lblTitRespuesta.Text = gcRespuesta_Seleccionada + _respuestaActual
    End Sub
    Private Sub OpenHelpLink(sender As Object, e As EventArgs)


        Process.Start("https://solicitudes.example/")

    End Sub
    Private Function LoadAnswerText() As String
        Dim resultado As String = ""
        Dim datos As DataTableReader = _database.ConsultaBD_DataTableReader(sqlTipoCategoria)
        ' Returns empty text when there is no row or the answer is null.
        If datos.Read() Then resultado = (IIf(IsDBNull(datos("respuesta")), "", datos("respuesta")))
        Return resultado
    End Function
    Private Sub ClearFields()


        txtPreguntaCliente.Text = ""
        txtRespuestaCliente.Text = ""
        txtPregunta.Text = ""
        txtrespuesta.Text = ""
        txtRespuestaTexto.Text = ""
        ' Replaces the attachment list with a new empty one and clears the attach button Tag and
        ' its label.
        _adjuntos = New List(Of String)
        cmdAdjuntar.Tag = ""
        lblAdjunto.Text = ""
    End Sub
    Private Sub OnAnswerKeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
        End If
    End Sub
    Private Sub OnAddNodeClick(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' A parent node must be chosen first, which means a positive id in lblIdPadre.Tag.
        ' Otherwise only a warning is shown.
        If lblIdPadre.Tag > 0 Then
            Dim nodos As New FrmCrearNodos(_database, _utilities, _employeePermissions, CInt(lblIdPadre.Tag), _treeTableName, _codigoCliente, lblNomArbol.Text & "  " & txtPreguntaCliente.Text, _previousBranchName, _previousAnswerId)
            ' After the dialog is confirmed, the program data is reloaded and the link tree is
            ' rebuilt from its root, which is passed as 0 and Nothing.
            If nodos.ShowDialog() = DialogResult.OK Then
                LoadProgramData()
                trvEnlaces.Nodes.Clear()
                Call LoadLinkNodes(0, Nothing)
            End If
        Else
            MsgBox(gcEligeNodoPadre, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, gcAteCli360)
        End If
    End Sub
    Private Sub OnTextAreaEnter(sender As Object, e As EventArgs)
    End Sub
    Private Sub OnSelectionCleared(sender As Object, e As EventArgs)
    End Sub
    Private Sub ResetState()
    End Sub
    Private Sub OnPanelClick(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Looks up the tiposusuarios row whose idEmpleado equals _codigoCliente and returns idUsuario
    ''' plus 5000, so 12 gives 5012. It returns 0 when there is no row or idUsuario is null.
    ''' </summary>
    Private Function GetNextAnswerId() As Long
        Dim TUsuario As Long = 0
        Dim consulta As String = "SELECT tiposusuarios.*, tiposusuarios.idEmpleado" & _
                " FROM tiposusuarios WHERE tiposusuarios.idEmpleado=" & _codigoCliente
        Dim datos As DataTableReader = _database.ConsultaBD_DataTableReader(consulta)
        If datos.Read Then If IsDBNull(datos("idUsuario")) = False Then TUsuario = datos("idUsuario") + 5000

        Return TUsuario

    End Function

    ''' <summary>
    ''' Works like GetNextAnswerId but reads idSocio from the table named in tabSocios, so idSocio
    ''' 40 gives 5040. It also returns 0 when there is no row or the value is null.
    ''' </summary>
    Private Function GetNextChildId() As Long
        Dim TUsuario As Long = 0
        Dim consulta As String = "SELECT " & tabSocios & ".*, " & tabSocios & ".idEmpleado" & _
                " FROM " & tabSocios & " WHERE " & tabSocios & ".idEmpleado=" & _codigoCliente
        Dim datos As DataTableReader = _database.ConsultaBD_DataTableReader(consulta)
        If datos.Read Then If IsDBNull(datos("idSocio")) = False Then TUsuario = datos("idSocio") + 5000

        Return TUsuario

    End Function

End Class
