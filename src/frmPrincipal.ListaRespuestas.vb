' Fills the main form's answers grid from SelmeLio_respuestas, either with every record or only
' with questions whose claves contain the search text, and also syncs the program-kind option
' buttons and the legend colours. Both loaders write pairs of rows: a header row with a running
' number in cell 0, the claves and the legend colour in cell 10, then an answer row with cell 0
' blank and the answer text in cell 2. Every query is limited to _database.idCliente and, only
' when that is set, to _database.tienda. Header cells take frLeyendaPregunta's colour at load
' time, so ApplyLegendColors must run first for them to show yellow.
Imports Utilidades
Imports PermisosEmpleado
Imports ConexionBD
Imports System.Data.SqlClient
Imports Comprobaciones
Imports Redimensionar
Imports EnvioEmail
Imports Listados


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub SyncModeOptions(idModo As Long)

        ' Before initialization the method leaves _programKind and both option buttons untouched.
        If _isInitialized = False Then Exit Sub

        ' An idModo in none of these ranges, such as 11, 12 or 30, keeps the previous
        ' _programKind, and the block below re-applies it.
        Select Case idModo
            Case 1 To 5, 7 To 10, 13 To 16, 22
                _programKind = "SOLVER"
            Case 6, 17 To 21, 23 To 29
                _programKind = "TPV"
        End Select

        If _programKind = "SOLVER" Then
            optSolver.Checked = True
        Else
            ' Any _programKind other than "SOLVER" checks PosOption, including one never set by
            ' the Select.
            PosOption.Checked = True
        End If
    End Sub

    Private Sub OpenUserGuide(sender As Object, e As EventArgs) Handles cmdAyuda.Click
        ' The guide is looked up only beside the executable; on a missing file the user gets the
        ' full path in the message.
        If System.IO.File.Exists(Application.StartupPath & "\Instrucciones.pdf") = True Then
            'iniciamos el proceso con el pdf como parámetro
            System.Diagnostics.Process.Start(Application.StartupPath & "\Instrucciones.pdf")
        Else
            MsgBox("No se encuentra el archivo " & Application.StartupPath & "\Instrucciones.pdf",
                  MsgBoxStyle.Critical, "Abrir Instrucciones")
        End If
    End Sub

    Private Sub ApplyLegendColors()
        frLeyendaPregunta.BackColor = Color.Yellow
        frLeyendaRespuesta.BackColor = Color.White
        ' frEliminar copies whatever colour frSeleccionRespuesta has when this runs, so later
        ' changes to that panel are not followed.
        frEliminar.BackColor = frSeleccionRespuesta.BackColor

    End Sub

    Private Sub LoadSearchResults()
        gridRespuestas.Rows.Clear()
        ' This inner query only supplies the question ids to match; the same scope is repeated on
        ' the outer query so pieces from other companies or stores sharing those ids are excluded.
        Dim miConsulta As String = "SELECT id, preguntas_id, respuesta, claves, id_preguntas_origen FROM SelmeLio_respuestas"
        If _database.idCliente > 0 Then
            miConsulta = miConsulta & " WHERE empresa = " & _database.idCliente
            If _database.tienda > 0 Then miConsulta = miConsulta & " AND tienda = " & _database.tienda
        End If

        ' Every piece of a question is returned once any one of its pieces has claves containing
        ' the search text; single quotes are doubled so the text stays inside the SQL literal.
        Dim consulta As String = "SELECT id, preguntas_id, respuesta, claves, id_preguntas_origen FROM SelmeLio_respuestas WHERE preguntas_id IN (SELECT r.preguntas_id FROM (" & miConsulta & ") AS r WHERE r.claves LIKE '%" & txtBuscaRespuesta.Text.Replace("'", "''") & "%')"
        If _database.idCliente > 0 Then
            consulta = consulta & " AND empresa = " & _database.idCliente
            If _database.tienda > 0 Then consulta = consulta & " AND tienda = " & _database.tienda
        End If
        ' The grouping loop below depends on this order, because pieces of one question must
        ' arrive consecutively.
        consulta = consulta & " ORDER BY preguntas_id, id"

        Dim preguntaAnt As Long = 0
        Dim respuesta As Integer = 1
        Dim claves As String = ""
        Dim idPreguntaOrigen As Long = 0
        Dim respuesta_anterior = ""

        'recorremos la tabla respuestas
        Dim MiDTR As DataTableReader = _database.ConsultaBD_DataTableReader(consulta)

        'si existe alguna respuesta
        If MiDTR.Read Then
            ' The first record opens the first header row; its respuesta starts the text that is
            ' flushed when the question changes.
            preguntaAnt = MiDTR.Item("preguntas_id")
            claves = MiDTR.Item("claves")
            idPreguntaOrigen = MiDTR.Item("id_preguntas_origen")
            respuesta_anterior = MiDTR.Item("respuesta")

            gridRespuestas.Rows.Add()

            Dim row As DataGridViewRow = gridRespuestas.Rows(gridRespuestas.Rows.Count - 1)
            row.Cells(0).Value = respuesta
            row.Cells(1).Value = preguntaAnt
            row.Cells(2).Value = claves
            row.Cells(6).Value = claves
            row.Cells(7).Value = idPreguntaOrigen
            row.Cells(10).Style.BackColor = frLeyendaPregunta.BackColor
        End If

        While MiDTR.Read
            ' Same question as the previous record, so its piece is appended to the pending answer
            ' text.
            If preguntaAnt = MiDTR.Item("preguntas_id") Then
                respuesta_anterior = respuesta_anterior & MiDTR.Item("respuesta")
            Else

                ' The question changed: the pending answer row of the previous question is written
                ' first, then a header row for the new one. Example: (5,"Ho"),(5,"la"),(7,"Sí")
                ' gives header 1 for 5, answer "Hola", header 2 for 7, and "Sí" is written after
                ' the loop.
                gridRespuestas.Rows.Add()

                Dim row As DataGridViewRow = gridRespuestas.Rows(gridRespuestas.Rows.Count - 1)
                row.Cells(0).Value = ""
                row.Cells(1).Value = preguntaAnt
                row.Cells(2).Value = respuesta_anterior
                row.Cells(6).Value = claves
                row.Cells(7).Value = idPreguntaOrigen

                'Siguiente pregunta y cabecera
                preguntaAnt = MiDTR.Item("preguntas_id")
                respuesta_anterior = MiDTR.Item("respuesta")
                claves = MiDTR.Item("claves")
                idPreguntaOrigen = MiDTR.Item("id_preguntas_origen")

                ' Header numbers count questions, not records, so they stay consecutive within the
                ' results.
                respuesta = respuesta + 1

                gridRespuestas.Rows.Add()
                Dim row1 As DataGridViewRow = gridRespuestas.Rows(gridRespuestas.Rows.Count - 1)
                row1.Cells(0).Value = respuesta
                row1.Cells(1).Value = preguntaAnt
                row1.Cells(2).Value = claves
                row1.Cells(6).Value = claves
                row1.Cells(7).Value = idPreguntaOrigen
                row1.Cells(10).Style.BackColor = frLeyendaPregunta.BackColor

            End If
        End While

        ' The last question's answer is only flushed here. With no results it stays empty and no
        ' row is added.
        If respuesta_anterior.Length > 0 Then
            gridRespuestas.Rows.Add()
            Dim row1 As DataGridViewRow = gridRespuestas.Rows(gridRespuestas.Rows.Count - 1)
            row1.Cells(0).Value = ""
            row1.Cells(1).Value = preguntaAnt
            row1.Cells(2).Value = respuesta_anterior
            row1.Cells(6).Value = claves
            row1.Cells(7).Value = idPreguntaOrigen

            respuesta = respuesta + 1
        End If

    End Sub

    Private Sub LoadAllAnswers()
        gridRespuestas.Rows.Clear()
        Dim miConsulta As String = "SELECT id, preguntas_id, respuesta, claves, id_preguntas_origen FROM SelmeLio_respuestas"
        If _database.idCliente > 0 Then
            miConsulta = miConsulta & " WHERE empresa = " & _database.idCliente
            If _database.tienda > 0 Then miConsulta = miConsulta & " AND tienda = " & _database.tienda
        End If
        ' Unlike the search, every record here gets its own header and answer pair; a question
        ' stored as three pieces yields three pairs.
        miConsulta = miConsulta & " ORDER BY preguntas_id, id"

        Dim preguntaAnt As Long = 0
        Dim respuesta As Integer = 1
        Dim respuesta_anterior = ""
        Dim idPreguntaOrigen As Long = 0
        Dim claves As String = ""

        'recorremos la tabla respuestas
        Dim MiDTR As DataTableReader = _database.ConsultaBD_DataTableReader(miConsulta)

        While MiDTR.Read
            preguntaAnt = MiDTR.Item("preguntas_id")
            idPreguntaOrigen = MiDTR.Item("id_preguntas_origen")
            claves = MiDTR.Item("claves")

            gridRespuestas.Rows.Add()
            Dim row As DataGridViewRow = gridRespuestas.Rows(gridRespuestas.Rows.Count - 1)
            row.Cells(0).Value = respuesta
            row.Cells(1).Value = preguntaAnt
            row.Cells(2).Value = claves
            row.Cells(6).Value = claves
            row.Cells(7).Value = idPreguntaOrigen
            row.Cells(10).Style.BackColor = frLeyendaPregunta.BackColor

            gridRespuestas.Rows.Add()
            Dim row1 As DataGridViewRow = gridRespuestas.Rows(gridRespuestas.Rows.Count - 1)
            row1.Cells(0).Value = ""
            row1.Cells(1).Value = preguntaAnt
            ' The answer text comes from a separate query per record, keyed by id_preguntas_origen
            ' rather than preguntas_id, so pairs sharing that id show the same joined text.
            row1.Cells(2).Value = GetAnswerText(idPreguntaOrigen)
            row1.Cells(6).Value = claves
            row1.Cells(7).Value = idPreguntaOrigen

            respuesta = respuesta + 1
        End While
    End Sub

    ''' <summary>
    ''' Joins, in id order, the respuesta pieces stored for one source question, in the company
    ''' and store scope of LoadAllAnswers (ids are shared between companies and stores).
    ''' </summary>
    Private Function GetAnswerText(idPreguntaOrigen As Long) As String
        Dim texto As String = ""
        Dim sentencia As String = "SELECT respuesta FROM SelmeLio_respuestas WHERE id_preguntas_origen = @id"
        If _database.idCliente > 0 Then
            sentencia = sentencia & " AND empresa = @empresa"
            If _database.tienda > 0 Then sentencia = sentencia & " AND tienda = @tienda"
        End If
        ' Runs directly on _database.conexion instead of through ConsultaBD_DataTableReader, with
        ' the id passed as a parameter.
        Using consulta As New Mono.Data.Sqlite.SqliteCommand(sentencia & " ORDER BY id", _database.conexion)
            consulta.Parameters.AddWithValue("@id", idPreguntaOrigen)
            ' Both scope parameters are added every time, even when the statement holds no
            ' placeholder for them.
            consulta.Parameters.AddWithValue("@empresa", _database.idCliente)
            consulta.Parameters.AddWithValue("@tienda", _database.tienda)
            Using lector = consulta.ExecuteReader()
                While lector.Read
                    texto = texto & lector.Item("respuesta")
                End While
            End Using
        End Using
        ' With no matching rows the result is an empty string, and the answer row's text cell
        ' stays blank.
        Return texto
    End Function

End Class
