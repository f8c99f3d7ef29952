' Searches questions and answers for the current client (and store, when one is set) and fills two
' grids from the search box text. Each search builds a SQL string, runs it through
' _database.ConsultaBD_DataTableReader and walks the reader row by row, then shows a notice if its
' grid is still empty. The two id helpers read the highest IDPREGUNTA in the origin or destination
' question table under the same scope and return the next value. The scope comes from
' _database.idCliente and _database.tienda, which are read again on every call.
Imports ConexionBD
Imports Utilidades
Imports PermisosEmpleado
Imports System.Speech
Imports System.Speech.Synthesis
Imports EnvioEmail
Imports Redimensionar
Imports Comprobaciones
Imports Listados

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Busqueda de preguntas y respuestas"
    ''' <summary>
    ''' Returns one more than the largest IDPREGUNTA in PREGUNTAS_ORIGEN within the current scope;
    ''' for example, a maximum of 41 gives 42. When no row matches, MAX yields NULL and the result
    ''' stays 0.
    ''' </summary>
    Private Function GetNextRespuestaId() As Long
        Dim resultado As Long = 0
        Dim sentencia As String = "SELECT MAX(PO.IDPREGUNTA) AS ULTIMO"
        sentencia = sentencia + " FROM PREGUNTAS_ORIGEN PO"
        ' The store filter sits inside the client filter, so a store only applies together with a
        ' client. When idCliente is 0 or less, every row of the table counts.
        If _database.idCliente > 0 Then
            sentencia = sentencia & " WHERE (PO.IDCLIENTE = " & _database.idCliente
            If _database.tienda > 0 Then
                sentencia = sentencia & " AND PO.TIENDA = " & _database.tienda
            End If
            sentencia = sentencia + ")"
        End If
        Dim lector As DataTableReader = _database.ConsultaBD_DataTableReader(sentencia)
        If lector.Read Then
            ' IsDBNull returns a Boolean, and comparing it to 0 holds only when it is False, so
            ' this branch runs only for a non-NULL maximum.
            If IsDBNull(lector.Item("ULTIMO")) = 0 Then
                resultado = lector.Item("ULTIMO") + 1
            End If
        End If
        Return resultado
    End Function
    ''' <summary>
    ''' Same computation and scoping as GetNextRespuestaId, but over PREGUNTAS_DESTINO.
    ''' </summary>
    Private Function GetNextPreguntaId() As Long
        Dim resultado As Long = 0
        Dim sentencia As String = "SELECT MAX(PD.IDPREGUNTA) AS ULTIMO"
        sentencia = sentencia + " FROM PREGUNTAS_DESTINO PD"
        If _database.idCliente > 0 Then
            sentencia = sentencia & " WHERE (PD.IDCLIENTE = " & _database.idCliente
            If _database.tienda > 0 Then
                sentencia = sentencia & " AND PD.TIENDA = " & _database.tienda
            End If
            sentencia = sentencia + ")"
        End If
        Dim lector As DataTableReader = _database.ConsultaBD_DataTableReader(sentencia)
        If lector.Read Then
            If IsDBNull(lector.Item("ULTIMO")) = 0 Then
                resultado = lector.Item("ULTIMO") + 1
            End If
        End If
        Return resultado
    End Function
    ''' <summary>
    ''' Fills gridRespuestas with answers whose text contains the search box text, grouped by
    ''' question. The joins keep only origin pairs that have a matching destination question and
    ''' destination answer, and ordering by question id and then answer id keeps each question's
    ''' rows together.
    ''' </summary>
    Private Sub SearchRespuestas()
        gridRespuestas.Rows.Clear()
        ' Single quotes in the search text are doubled so the text stays inside the SQL literal.
        ' UCASE on both sides makes the match ignore case.
        Dim sentencia As String = "SELECT PO.IDPREGUNTA, PO.DESCRIPCION_PREGUNTA, RO.IDRESPUESTA, RO.DESCRIPCION, RO.RESPONSABLE, PD.NOMBRE_ARCHIVO, RO.IDRESPUESTA" +
                                  " FROM (((PREGUNTAS_ORIGEN PO INNER JOIN RESPUESTAS_ORIGEN RO ON RO.IDPREGUNTA=PO.IDPREGUNTA)" +
                                  " INNER JOIN PREGUNTAS_DESTINO PD ON PO.IDPREGUNTA=PD.IDPREGUNTA_ORIGEN)" +
                                  " INNER JOIN RESPUESTAS_DESTINO RD ON RD.IDPREGUNTA=PD.IDPREGUNTA AND RD.IDRESPUESTA_ORIGEN=RO.IDRESPUESTA)" +
                                  " WHERE UCASE(RO.DESCRIPCION) LIKE UCASE('%" + txtBuscaRespuesta.Text.Replace("'", "''") + "%')"
        If _database.idCliente > 0 Then
            sentencia &= " AND (PO.IDCLIENTE = " & _database.idCliente
            If _database.tienda > 0 Then
                sentencia &= " AND PO.TIENDA = " & _database.tienda
            End If
            sentencia += ")"
        End If
        sentencia += " order by 1,3"

        Dim indicePregunta As Long = 0
        Dim indice As Integer = 0
        Dim respuesta As String = ""
        Dim IDRespuesta As Long = 0
        Dim nombreImagen As String = ""
        Dim lector As DataTableReader = _database.ConsultaBD_DataTableReader(sentencia)
        ' The first row opens the first group with a header row. It holds the question text, the
        ' file name and the first answer id, and its Estado cell is painted in the question legend
        ' colour.
        If lector.Read Then
            indicePregunta = lector.Item("IDPREGUNTA")
            respuesta = lector.Item("DESCRIPCION")
            IDRespuesta = lector.Item("IDRESPUESTA")
            nombreImagen = lector.Item("NOMBRE_ARCHIVO")
            gridRespuestas.Rows.Add()
            With gridRespuestas.Rows(gridRespuestas.Rows.GetLastRow(0))
                .Cells("indice").Value = indice
                .Cells("IDRespuesta").Value = indicePregunta
                .Cells("PREGUNTA").Value = lector.Item("DESCRIPCION_PREGUNTA")
                .Cells("DESCRIPCION").Value = nombreImagen
                .Cells("responsable").Value = IDRespuesta
                .Cells("Estado").Style.BackColor = frLeyendaPregunta.BackColor
            End With
        End If
        ' Each group becomes two rows: the header, then a row with a blank indice that holds all
        ' of the group's answer texts joined with no separator. For rows (Q1,"a"), (Q1,"b"),
        ' (Q2,"c") the grid gets header Q1 with indice 0, then "ab", then header Q2 with indice 1,
        ' then "c" after the loop.
        Do While lector.Read
            ' An answer to the same question is appended to the running text. The answer id kept
            ' for the group stays that of its first answer.
            If indicePregunta = lector.Item("IDPREGUNTA") Then
                respuesta &= lector.Item("DESCRIPCION")
            Else
                ' A new question closes the previous group by writing its answer row from the
                ' saved values, before they are overwritten for the new header.
                gridRespuestas.Rows.Add()
                With gridRespuestas.Rows(gridRespuestas.Rows.GetLastRow(0))
                    .Cells("indice").Value = ""
                    .Cells("IDRespuesta").Value = indicePregunta
                    .Cells("PREGUNTA").Value = respuesta
                    .Cells("DESCRIPCION").Value = nombreImagen
                    .Cells("responsable").Value = IDRespuesta
                End With
                indicePregunta = lector.Item("IDPREGUNTA")
                respuesta = lector.Item("DESCRIPCION")
                IDRespuesta = lector.Item("IDRESPUESTA")
                nombreImagen = lector.Item("NOMBRE_ARCHIVO")
                indice += 1
                With gridRespuestas.Rows(gridRespuestas.Rows.Add())
                    .Cells("indice").Value = indice
                    .Cells("IDRespuesta").Value = indicePregunta
                    .Cells("PREGUNTA").Value = lector.Item("DESCRIPCION_PREGUNTA")
                    .Cells("DESCRIPCION").Value = nombreImagen
                    .Cells("responsable").Value = IDRespuesta
                    .Cells("Estado").Style.BackColor = frLeyendaPregunta.BackColor
                End With
            End If
        Loop
        ' The last group's answer row is written here because the loop only writes a group when
        ' the next one starts. When no row was read, respuesta is empty and nothing is added.
        If respuesta.Length > 0 Then
            With gridRespuestas.Rows(gridRespuestas.Rows.Add())
                .Cells("indice").Value = ""
                .Cells("IDRespuesta").Value = indicePregunta
                .Cells("PREGUNTA").Value = respuesta
                .Cells("DESCRIPCION").Value = nombreImagen
                .Cells("responsable").Value = IDRespuesta
            End With
            indice += 1
        End If
        If gridRespuestas.Rows.Count = 0 Then
            MsgBox("No data found.", vbOKOnly + vbInformation + vbDefaultButton1, "Aviso")
        End If
    End Sub
    ''' <summary>
    ''' Fills gridPreguntas with one row per origin and destination question pair whose question
    ''' text contains the text typed in txtBuscaRespuesta. A question linked to several destination
    ''' questions therefore appears once per link.
    ''' </summary>
    Private Sub SearchPreguntas()
        gridPreguntas.Rows.Clear()
        Dim sentencia As String = "SELECT PO.IDPREGUNTA, PO.DESCRIPCION_PREGUNTA, PD.NOMBRE_ARCHIVO, PD.NOMBRE_ARCHIVO, PD.IDPREGUNTA" &
                                  " FROM PREGUNTAS_ORIGEN PO INNER JOIN PREGUNTAS_DESTINO PD ON PO.IDPREGUNTA=PD.IDPREGUNTA_ORIGEN" &
                                  " WHERE UCASE(PO.DESCRIPCION_PREGUNTA) LIKE UCASE('%" & txtBuscaRespuesta.Text.Replace("'", "''") & "%')"
        If _database.idCliente > 0 Then
            sentencia = sentencia & " AND PO.IDCLIENTE = " & _database.idCliente
            If _database.tienda > 0 Then
                sentencia = sentencia & " AND PO.TIENDA = " & _database.tienda
            End If
        End If
        sentencia += " order by 1"
        Dim indicePregunta As Long = 0
        Dim indice As Integer = 0
        Dim pregunta As String = ""
        Dim IDPregunta As Long = 0
        Dim nombreImagen As String = ""
        Dim lector As DataTableReader = _database.ConsultaBD_DataTableReader(sentencia)
        While lector.Read
            indicePregunta = lector.Item("IDPREGUNTA")
            ' Read by position: the fifth selected column is PD.IDPREGUNTA, but PO.IDPREGUNTA
            ' carries the same name, and the name lookup above returns that one.
            IDPregunta = lector.Item(4)
            nombreImagen = lector.Item("NOMBRE_ARCHIVO")
            Dim nFila = gridPreguntas.Rows.Add()
            With gridPreguntas.Rows(nFila)
                .Cells("indice").Value = indice
                .Cells("IDPregunta").Value = indicePregunta
                ' Both of these columns receive the destination file name.
                .Cells("RespuestaPregunta").Value = nombreImagen
                .Cells("Descripcion").Value = nombreImagen
                .Cells("PregResponsable").Value = IDPregunta
                .Cells("PregEstado").Style.BackColor = frLeyendaPregunta.BackColor
            End With
            ' indice numbers the rows from 0 in query order, which is by origin question id.
            indice += 1
        End While
        If gridPreguntas.Rows.Count = 0 Then
            MsgBox("No data found.", vbOKOnly + vbInformation + vbDefaultButton1, "Aviso")
        End If
    End Sub
#End Region
End Class
