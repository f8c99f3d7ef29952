' Runs the audio queries panel on frmAyuda: it loads a SQLite result into gridConsultas, labels
' and orders its columns, and lets the user delete a row or open it in the audio editor fields.
' Opening the panel reloads the grid, and a successful deletion reloads it again. _bindingEnlaces
' is pointed at the grid's table in CargarGridConsultas and is later filtered by ApplyGridFilter,
' so filtering has effect only after the grid has been loaded once. Both selecting a tree node and
' clicking a grid row fill the same fields: txtIdAudio, Label11, txtNomAudio and the Tag of
' txtTextoAudio. OpenNodeEditor then reads that Tag.
Imports Mono.Data.Sqlite
Imports Comprobaciones.Comprobaciones
Imports ConexionBD.ConexionBD
Imports PermisosEmpleado.PermisosEmpleado
Imports Utilidades.Utilidades1
Imports EmbeddedResources

Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places the panel at lblNomArbol's position and sets its visibility from a stored flag. It
    ''' reloads the grid on every click, so the grid shows the current database rows.
    ''' </summary>
    Private Sub ShowConsultasPanel(sender As Object, e As EventArgs) Handles Button13.Click

        frConsultasAudio.Location = lblNomArbol.Location

        frConsultasAudio.Visible = EmbeddedDataReader.ReadInt32(7400) <> 0
        frConsultasAudio.BringToFront()
        CargarGridConsultas()
    End Sub

    ''' <summary>
    ''' Fills gridConsultas from a query whose middle part is the same string that EliminarAudio
    ''' splices into its delete statement.
    ''' </summary>
    Public Sub CargarGridConsultas()
        Dim dt As DataTable
        Dim connection As SqliteConnection = Nothing
        Dim SqlSelectStr As String = EmbeddedStringReader.ReadString(29719)

        ' connection starts as Nothing and is used only after AbrirConexionNuevo returns True, so
        ' that call is what supplies it.
        If AbrirConexionNuevo(connection) Then

            Dim command As New SqliteDataAdapter(EmbeddedStringReader.ReadString(31239) & SqlSelectStr & EmbeddedStringReader.ReadString(31439), connection)
            dt = New DataTable
            command.Fill(dt)
            ' The connection is disposed as soon as Fill returns, because the DataTable holds its
            ' own copy of the rows and the grid work below does not need the connection.
            connection.Dispose()
            Me.gridConsultas.DataSource = dt

            ' ApplyGridFilter checks this binding source for Nothing to tell whether the grid has
            ' been loaded.
            Me._bindingEnlaces.DataSource = Me.gridConsultas.DataSource

            ' Writes a display label into one column of each row, chosen from the value in the
            ' column that OnGridConsultasCellClick reads as idAudioBotoncito. Any value that
            ' matches none of the five stored ids gets the fallback label.
            For Each row As DataGridViewRow In gridConsultas.Rows
                Dim idBoton As Object
                idBoton = row.Cells(EmbeddedStringReader.ReadString(3553)).Value
                If idBoton = EmbeddedDataReader.ReadInt32(7404) Then
                    row.Cells(EmbeddedStringReader.ReadString(3465)).Value = EmbeddedStringReader.ReadString(1654)

                ElseIf idBoton = EmbeddedDataReader.ReadInt32(7412) Then
                    row.Cells(EmbeddedStringReader.ReadString(3465)).Value = EmbeddedStringReader.ReadString(1609)

                ElseIf idBoton = EmbeddedDataReader.ReadInt32(7420) Then
                    row.Cells(EmbeddedStringReader.ReadString(3465)).Value = EmbeddedStringReader.ReadString(31480)

                ElseIf idBoton = EmbeddedDataReader.ReadInt32(7428) Then
                    row.Cells(EmbeddedStringReader.ReadString(3465)).Value = EmbeddedStringReader.ReadString(1771)

                ElseIf idBoton = EmbeddedDataReader.ReadInt32(7436) Then
                    row.Cells(EmbeddedStringReader.ReadString(3465)).Value = EmbeddedStringReader.ReadString(31503)

                Else
                    row.Cells(EmbeddedStringReader.ReadString(3465)).Value = EmbeddedStringReader.ReadString(31528)

                End If
            Next

            ' Lays out nine columns in sequence. Each column gets the running index, and the index
            ' then advances by a stored step.
            Dim displayIndex As Integer = EmbeddedDataReader.ReadInt32(7444)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3359)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7448)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3385)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7452)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3448)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7456)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3515)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7460)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3609)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7464)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3682)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7468)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3137)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7472)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3642)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7476)
            Me.gridConsultas.Columns(EmbeddedStringReader.ReadString(3631)).DisplayIndex = displayIndex
            displayIndex += EmbeddedDataReader.ReadInt32(7480)
        End If
    End Sub

    ''' <summary>
    ''' Hides the panel by setting its visibility from a stored flag.
    ''' </summary>
    Private Sub HideConsultasPanel(sender As Object, e As EventArgs) Handles Button15.Click
        frConsultasAudio.Visible = EmbeddedDataReader.ReadInt32(7484) <> 0
    End Sub

    Private Sub OnAudioNodeSelected(sender As Object, e As TreeViewEventArgs) Handles trvAudios.AfterSelect
        ' The body runs only when _selectionHandled, converted to 1 or 0, equals the stored value.
        If If(Me._selectionHandled, 1, 0) = EmbeddedDataReader.ReadInt32(7488) Then
            Dim objCategoria As Categoria = CType(e.Node.Tag, Categoria)
            Dim nombreCategoria As String = objCategoria.Descripcion
            ' The description is split only when it contains the marker string. The stored index
            ' then picks one part of the split result.
            If nombreCategoria.Contains(EmbeddedStringReader.ReadString(31551)) Then
                ' A VB array bound is an upper index, so this array holds one more element than
                ' the value read.
                Dim separadores As Char() = New Char(EmbeddedDataReader.ReadInt32(7492)) {}
                separadores(EmbeddedDataReader.ReadInt32(7496)) = ChrW(EmbeddedDataReader.ReadInt32(7500))
                nombreCategoria = nombreCategoria.Split(separadores)(EmbeddedDataReader.ReadInt32(7504))
            End If

            Me.txtIdAudio.Text = CStr(objCategoria.idAudio)
            Me.txtIdAudio.Tag = objCategoria.idAudio
            Me.Label11.Text = CStr(objCategoria.idAudio)
            ' This Tag holds the category id. OpenNodeEditor later passes it to FrmCrearNodos.
            Me.txtTextoAudio.Tag = objCategoria.IdCategoria
            Me.txtNomAudio.Text = nombreCategoria

            cargarcombos()


            ' The fields are cleared before they are refilled, so text from the previous selection
            ' never stays in the branch that does not set it.
            Me.cmbBoton.Text = ""
            Me.cmbTipoPrograma.Text = ""
            Me.txtAudio.Text = ""
            Me.txtTextoAudio.Text = ""
            Me.txtMensaje.Text = ""
            ' If the audio id is above the stored threshold, the audio text comes from
            ' EjecutarConsulta and is mirrored into txtAudio. Otherwise the category name is shown
            ' in txtMensaje.
            If Me.txtIdAudio.Tag > EmbeddedDataReader.ReadInt32(7508) Then
                Me.txtTextoAudio.Text = EjecutarConsulta()
                Me.txtAudio.Text = Me.txtTextoAudio.Text
            Else
                Me.txtMensaje.Text = nombreCategoria
            End If

            MostrarAudio()
        End If
        ' The flag is reassigned on every AfterSelect, whether or not the body ran.
        Me._selectionHandled = EmbeddedDataReader.ReadInt32(7516) <> 0

    End Sub

    Private Sub OpenNodeEditor(sender As Object, e As EventArgs) Handles Button18.Click
        ' After a grid click, this Tag holds the string returned by GetAudioText, not a category
        ' id, so the comparison and the CInt below work on that string.
        If Me.txtTextoAudio.Tag > EmbeddedDataReader.ReadInt32(7520) Then
            Dim fr As FrmCrearNodos = New FrmCrearNodos(Me._database, Me._utilities, Me._employeePermissions, CInt(Me.txtTextoAudio.Tag), Me._condicionArbol, Me._codigoCliente, lblNomArbol.Text & EmbeddedStringReader.ReadString(11052) & txtNomAudio.Text, "", EmbeddedDataReader.ReadInt32(7528))

            ' The tree data is reloaded and the nodes are rebuilt only when the dialog result
            ' matches the stored value.
            If fr.ShowDialog() = EmbeddedDataReader.ReadInt32(7532) Then
                LoadTreeData()
                Me.trvAudios.Nodes.Clear()
                LoadAudioNodes(EmbeddedDataReader.ReadInt32(7536), Nothing)
            End If
        Else
            MsgBox(EmbeddedStringReader.ReadString(11059), CType(EmbeddedDataReader.ReadInt32(7540), MsgBoxStyle))


        End If
    End Sub

    Private Sub OnGridConsultasCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridConsultas.CellClick
        ' CellClick reports a RowIndex of -1 for header clicks. This test against the stored
        ' threshold decides which rows are handled.
        If e.RowIndex > EmbeddedDataReader.ReadInt32(7544) Then

            ' All three cell values are read before the clicked column is checked, so both
            ' branches can use them.
            Dim idAudioGRID As Integer = CInt(gridConsultas.Rows(e.RowIndex).Cells(EmbeddedStringReader.ReadString(31554)).Value)
            Dim idAudioBotoncito As Integer = CInt(gridConsultas.Rows(e.RowIndex).Cells(EmbeddedStringReader.ReadString(3553)).Value)
            Dim nomAudio As String = CStr(gridConsultas.Rows(e.RowIndex).Cells(EmbeddedStringReader.ReadString(3538)).Value)

            ' This is the delete column. The row is deleted only after the confirmation box
            ' returns the expected result, and the grid is reloaded only when EliminarAudio
            ' reports success.
            If e.ColumnIndex = gridConsultas.Columns(EmbeddedStringReader.ReadString(31569)).Index Then
                Dim resultado As MsgBoxResult = MsgBox(EmbeddedStringReader.ReadString(31582), CType(EmbeddedDataReader.ReadInt32(7548), MsgBoxStyle), EmbeddedStringReader.ReadString(31637))

                If resultado = EmbeddedDataReader.ReadInt32(7552) Then
                    If EliminarAudio(idAudioGRID) Then
                        MsgBox(EmbeddedStringReader.ReadString(31662), CType(EmbeddedDataReader.ReadInt32(7556), MsgBoxStyle))
                        ' This uses Label10's position, unlike ShowConsultasPanel, which uses
                        ' lblNomArbol's position.
                        Me.frConsultasAudio.Location = Me.Label10.Location
                        frConsultasAudio.Visible = EmbeddedDataReader.ReadInt32(7560) <> 0
                        frConsultasAudio.BringToFront()
                        CargarGridConsultas()
                    Else
                        MsgBox(EmbeddedStringReader.ReadString(31709), CType(EmbeddedDataReader.ReadInt32(7564), MsgBoxStyle))
                    End If
                End If

            ElseIf e.ColumnIndex = gridConsultas.Columns(EmbeddedStringReader.ReadString(3620)).Index Then
                Me._selectedCategoryId = idAudioBotoncito

                LoadProgramData()
                trvEnlaces.Nodes.Clear()
                LoadLinkNodes(EmbeddedDataReader.ReadInt32(7568), Nothing)
                LoadTreeData()
                Me.trvAudios.Nodes.Clear()
                LoadAudioNodes(EmbeddedDataReader.ReadInt32(7572), Nothing)
                Me.txtIdAudio.Text = CStr(idAudioGRID)
                Me.txtIdAudio.Tag = idAudioGRID
                Me.Label11.Text = CStr(idAudioGRID)
                Me.txtTextoAudio.Tag = GetAudioText(CStr(idAudioGRID))
                Me.txtNomAudio.Text = nomAudio

                cargarcombos()


                Me.cmbBoton.Text = ""
                Me.cmbTipoPrograma.Text = ""
                Me.txtAudio.Text = ""
                Me.txtTextoAudio.Text = ""
                Me.txtMensaje.Text = ""
                If Me.txtIdAudio.Tag > EmbeddedDataReader.ReadInt32(7576) Then
                    Me.txtTextoAudio.Text = EjecutarConsulta()
                    Me.txtAudio.Text = Me.txtTextoAudio.Text
                Else
                    Me.txtMensaje.Text = nomAudio
                End If

                frConsultasAudio.Visible = EmbeddedDataReader.ReadInt32(7584) <> 0

                MostrarAudio()

            End If


        End If

    End Sub

    ''' <summary>
    ''' Returns the named column of the first row matching _condicionArbol and the given id. It
    ''' returns an empty string when no row is read or when the null test fails.
    ''' </summary>
    Friend Function GetAudioText(idAudio As String) As String
        Dim existe As String = ""
        Dim consulta As String = EmbeddedStringReader.ReadString(31758) & Me._condicionArbol & EmbeddedStringReader.ReadString(31807) & idAudio

        Dim lector As DataTableReader
        lector = Me._database.ConsultaBD_DataTableReader(consulta)
        If lector.Read Then
            If If(IsDBNull(lector(EmbeddedStringReader.ReadString(31842))), 1, 0) = EmbeddedDataReader.ReadInt32(7588) Then
                existe = CStr(lector(EmbeddedStringReader.ReadString(31842)))
            End If
        End If
        lector.Close()
        Return existe
    End Function

    Public Function EliminarAudio(idAudio As Integer) As Boolean
        ' borrado keeps this stored value unless the delete affects more rows than the stored
        ' threshold.
        Dim borrado As Boolean = EmbeddedDataReader.ReadInt32(7592) <> 0

        Dim connection As SqliteConnection = Nothing
        Dim SqlSelectStr As String = EmbeddedStringReader.ReadString(29719)

        If AbrirConexionNuevo(connection) Then
            Using connection

                'Preparamos el borrado
                Dim borrado1 As String = EmbeddedStringReader.ReadString(15953) & SqlSelectStr & EmbeddedStringReader.ReadString(30477) & CStr(idAudio)
                Using command1 As New SqliteCommand(borrado1, connection)

                    'Realizamos el borrado
                    If command1.ExecuteNonQuery > EmbeddedDataReader.ReadInt32(7596) Then
                        ' This six-part statement combines _condicionArbol, a stored number and
                        ' the deleted id.
                        Dim partes As String() = New String(EmbeddedDataReader.ReadInt32(7600)) {}
                        partes(EmbeddedDataReader.ReadInt32(7604)) = EmbeddedStringReader.ReadString(13354)
                        partes(EmbeddedDataReader.ReadInt32(7608)) = Me._condicionArbol
                        partes(EmbeddedDataReader.ReadInt32(7612)) = EmbeddedStringReader.ReadString(30288)
                        partes(EmbeddedDataReader.ReadInt32(7616)) = CStr(EmbeddedDataReader.ReadInt32(7620))
                        partes(EmbeddedDataReader.ReadInt32(7624)) = EmbeddedStringReader.ReadString(31865)
                        partes(EmbeddedDataReader.ReadInt32(7628)) = CStr(idAudio)
                        Me._database.GrabacionBD(String.Concat(partes))
                        borrado = EmbeddedDataReader.ReadInt32(7632) <> 0

                    End If
                End Using
            End Using
        End If

        Return borrado

    End Function

    ''' <summary>
    ''' Every keystroke refilters the grid by the code column. The name passed here is the same
    ''' string the second branch of ApplyGridFilter compares against.
    ''' </summary>
    Private Sub OnCodProductoChanged(sender As Object, e As EventArgs) Handles txtCodProducto.TextChanged
        ApplyGridFilter(Me.txtCodProducto.Text, EmbeddedStringReader.ReadString(10798))

    End Sub

    ''' <summary>
    ''' Sets a filter on _bindingEnlaces for the given column and returns the number of rows left.
    ''' If the grid has not been loaded, or if filtering throws, it returns a stored count instead.
    ''' </summary>
    Private Function ApplyGridFilter(stringToSearch As String, columName As String) As Integer
        Dim numero As Integer
        ' Until the grid has been loaded, the binding source has no data source. In that case no
        ' filter is applied and the stored count is returned.
        If _bindingEnlaces.DataSource Is Nothing Then
            numero = EmbeddedDataReader.ReadInt32(7636)
        Else
            Try
                Dim sFilter As String = String.Empty
                ' Search text no longer than the stored length leaves sFilter empty, and assigning
                ' an empty filter removes any earlier one.
                If (stringToSearch.Length > EmbeddedDataReader.ReadInt32(7640)) Then

                    ' StrComp with CompareMethod.Binary is case-sensitive and returns 0 only for
                    ' identical strings.
                    If StrComp(columName, EmbeddedStringReader.ReadString(3538), CompareMethod.Binary) = EmbeddedDataReader.ReadInt32(7648) Then
                        ' The name filter is built from five parts, and the search text appears in
                        ' two of them.
                        Dim partes As String() = New String(EmbeddedDataReader.ReadInt32(7652)) {}
                        partes(EmbeddedDataReader.ReadInt32(7656)) = EmbeddedStringReader.ReadString(31896)
                        partes(EmbeddedDataReader.ReadInt32(7660)) = stringToSearch
                        partes(EmbeddedDataReader.ReadInt32(7664)) = EmbeddedStringReader.ReadString(31927)
                        partes(EmbeddedDataReader.ReadInt32(7668)) = stringToSearch
                        partes(EmbeddedDataReader.ReadInt32(7672)) = EmbeddedStringReader.ReadString(31966)
                        sFilter = String.Concat(partes)

                    ElseIf StrComp(columName, EmbeddedStringReader.ReadString(10798), CompareMethod.Binary) = EmbeddedDataReader.ReadInt32(7680) Then
                        sFilter = EmbeddedStringReader.ReadString(31971) & stringToSearch

                    End If
                End If

                _bindingEnlaces.Filter = sFilter
                ' The grid is rebound to the binding source's underlying table, and the count is
                ' taken from the binding source after the filter is applied.
                gridConsultas.DataSource = _bindingEnlaces.DataSource
                numero = _bindingEnlaces.Count
            Catch ex As Exception
                numero = EmbeddedDataReader.ReadInt32(7684)
            End Try
        End If
        Return numero
    End Function

End Class
