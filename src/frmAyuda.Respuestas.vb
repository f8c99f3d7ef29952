Partial Public Class frmAyuda
    Inherits System.Windows.Forms.Form

    'PARA CREAR UN OBJETO DE LA CLASE ConexionBD Y UTILIZARLO PARA CONECTAR CON LAS BASES DE DATOS DE CONOCIMIENTO

    Private Sub LoadSendHistory()
        Dim sSQLRHistoricoEnvios As String
        sSQLRHistoricoEnvios = "SELECT TIPO_DESTINATARIO, COD_DESTINATARIO, DESCRIPCION, FECHA, HORA, DIRECCION, COD_PREGUNTA, COD_RESPUESTA FROM [HistoricoEnvios] WHERE " & _treeTableName & " = ''" & _treeTableName & "'' " & _treeTableName & " ( " & _treeTableName & " ( DIRECCION = ''" & Replace(txtEmail.Text.Trim, "'", "''") & ""

        If _database.idCliente > 0 Then
            If _isLoaded Then
                sSQLRHistoricoEnvios &= " OR DIRECCION = ''" & _database.idCliente
            Else
                sSQLRHistoricoEnvios = sSQLRHistoricoEnvios & " OR DIRECCION = ''" & _database.idCliente & "''" & _database.idCliente
            End If

            If _database.tienda > 0 Then
                sSQLRHistoricoEnvios = sSQLRHistoricoEnvios & " OR DIRECCION LIKE ''%" & _database.tienda & "%''" & _database.tienda
            End If
        End If
        sSQLRHistoricoEnvios &= " ) ) "
        Dim objTablaHistoricoEnvios As DataTable
        objTablaHistoricoEnvios = _database.ConsultaBD_DataTable(sSQLRHistoricoEnvios)

        gridHistEnvios.DataSource = objTablaHistoricoEnvios

        gridHistEnvios.Refresh()
    End Sub

    'Funcion que nos devuelve el siguiente codigo para insertar un historicoEnvios
    Private Function GetNextSendId() As Long
        'Valor de inicialización
        GetNextSendId = 1000

        'Busco el ultimo codigo insertado
        Dim sSQL As String
        sSQL = "Select max(cod_HISTENVIO) from HistoricoEnvios"

        'Consulto el valor en la base de datos
        Dim oTabla As DataTableReader
        oTabla = _database.ConsultaBD_DataTableReader(sSQL)
        If oTabla.Read() AndAlso Not IsDBNull(oTabla.Item("")) Then
            GetNextSendId = oTabla.Item("") + 1
            'Actualizo en la BD el el ultimo Codigo para que en siguientes ocasiones no me vuelva a generar el mismo
            _database.Update_BD_Local("", " cod = '" & GetNextSendId + 1 & "'", "COD_HISTENVIO")
        Else
            'Si no hay datos me creo el nuevo preoducto partiendo de que el primero no va a existir
            _database.Insert_BD_Local("", " cod = '" & GetNextSendId + 1 & "'", "")
        End If
    End Function


    Public Sub GuardarHistoricoEnvios(ByVal codDestinatario As Long, ByVal tipoDestinatario As String, ByVal direccion As String, ByVal descripcion As String, ByVal codEmpleado As Long, ByVal codPregunta As Long, ByVal codRespuesta As Long)
        'Necesito guardar el historico de envios
        Dim mensaje As String = "Insert into HistoricoEnvios (COD_HISTENVIO, COD_DESTINATARIO, TIPO_DESTINATARIO, DIRECCION, FECHA, HORA, DESCRIPCION, COD_EMPLEADO, COD_PREGUNTA, COD_RESPUESTA) values (" & GetNextSendId() & "'"
        mensaje = mensaje & "" & codDestinatario & "'"
        mensaje = mensaje & "" & Replace(tipoDestinatario, "'", "''") & "'"
        mensaje = mensaje & "" & Replace(direccion, "'", "''") & "'"
        mensaje = mensaje & "" & Date.Now.ToString(_dateFormat) & "'"
        mensaje = mensaje & "" & Date.Now.ToShortTimeString & "'"
        mensaje = mensaje & "" & Replace(descripcion, "'", "''") & "'"
        mensaje = mensaje & "" & codEmpleado & "'"
        mensaje = mensaje & "" & codPregunta & "'"
        mensaje = mensaje & "" & codRespuesta & "'"
        _database.Insert_BD_Local("", mensaje, "")

    End Sub

    Private Sub OnSaveAnswerClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        'Añdir respuesta
        If txtrespuesta.Text.Length > 0 Then
            Dim cod_respuesta As Long
            Dim idPadre As Long = GetParentId()

            If idPadre > 0 Then
                _database.GrabacionBD("Update " & _answerTableName & "" & idPadre)

                ejecutarAzure("Update " & _answerTableName & "" & idPadre)
            End If
            cod_respuesta = GetNextChildId()

            'Meto el valor de la pregunta en la base de datos
            Dim sSQLUpdate As String
            sSQLUpdate = "Update " & _treeTableName & " set " & cod_respuesta & " Where cod = " & lblIdPadre.Tag
            _database.GrabacionBD(sSQLUpdate)

            ejecutarAzure(sSQLUpdate)

            'LLamo al procedimiento que tengo que hacer despues de guardar la respeusta en la base de datos
            RellenaConocimiento(txtrespuesta.Text, cod_respuesta)
            'Ponemos la respuesta del cliente al lado de la venatana respuesta del artículo
            txtRespuestaCliente.Text = txtrespuesta.Text

            'Podria actualizar mis ultimos conocimientos con resultados diferentes
            LoadProgramData()
            trvEnlaces.Nodes.Clear()
            LoadLinkNodes(0, Nothing)

            'Ocultamos el panel de respuesta
            Panel2.Visible = False
            MsgBox("", MsgBoxStyle.Information)
        End If
    End Sub

    Private Function GetParentId() As Long
        GetParentId = 0

        Dim sSQL As String
        sSQL = "Select NUMCLIENTE from " & _treeTableName & " where COD_PREGUNTA = " & lblIdPadre.Tag
        'aqui vamos a hacer una consulta a la BBDD de la consulta que tenemos
        Dim oTabla As DataTableReader
        oTabla = _database.ConsultaBD_DataTableReader(sSQL)


        If oTabla.Read() Then
            GetParentId = IIf(IsDBNull(oTabla.Item("NUMCLIENTE")), 0, oTabla.Item("NUMCLIENTE"))
        End If
        'Cerramos el conjunto de resultados
        oTabla.Close()

    End Function

    Private Sub OnMelsarexChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMelsarex.CheckedChanged
        If _hasLoaded Then
            If optMelsarex.Checked Then
                _previewMode = "Melsarex"
                CargarVistaPrevia()
            End If
        End If
    End Sub


#Region "Respuesta Cliente"
    'Objetivo: Boton para borrar la respiesta del cliente del modulo de conocimiento
    Private Sub OnUnlinkAnswerClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarRespuesta.Click
        If txtRespuestaCliente.Tag > 0 Then

            Dim resultado As MsgBoxResult = MsgBox("Seguro que deseas borrar la respuestas del cliente", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Melsarex")

            'Sentencia SQL que pongo segun el resultado
            If resultado = MsgBoxResult.Yes Then
                'Meto el valor de la pregunta en la base de datos
                _database.GrabacionBD("Update " & _treeTableName & " set LEIDO = true Where cod = " & lblIdPadre.Tag)

                _database.GrabacionBD("Update " & _answerTableName & "" & txtRespuestaCliente.Tag)

                'Podria actualizar mis ultimos conocimientos con resultados diferentes
                LoadProgramData()
                trvEnlaces.Nodes.Clear()
                LoadLinkNodes(0, Nothing)
            End If
        Else
            MsgBox("", MsgBoxStyle.Exclamation)
        End If

    End Sub
#End Region


#Region "Respuesta Borrar Nodo"
    Private Sub OnDeleteNodeClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarNodo.Click
        If txtRespuestaCliente.Tag <= 0 Then
            If lblIdPadre.Tag > 0 Then
                Dim resultado As MsgBoxResult = MsgBox("Seguro que deseas borrar el nodo ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Melsarex")

                'Sentencia SQL que pongo segun el resultado
                If resultado = MsgBoxResult.Yes Then
                    _database.GrabacionBD("Update " & _treeTableName & " set LEIDO = true Where cod = " & lblIdPadre.Tag)
                    'Podria actualizar mis ultimos conocimientos con resultados diferentes
                    LoadProgramData()
                    trvEnlaces.Nodes.Clear()
                    LoadLinkNodes(0, Nothing)
                End If
            Else
                MsgBox("", MsgBoxStyle.Exclamation)
            End If

        Else
            MsgBox("El nodo ya esta contestada y no es posible borrarlo", MsgBoxStyle.Exclamation)
        End If

    End Sub

#End Region

End Class
