''' <summary>The jobs of frmPrincipal, the knowledge-base window, as a user runs them.</summary>
Public Class PrincipalTests
    Inherits Base

    ''' <summary>
    ''' Holds the window opened by Abrir. Celda, Elegir and the tests all read this field, so each
    ''' test calls Abrir after Guardar and before touching it.
    ''' </summary>
    Private ventana As frmPrincipal

    ''' <summary>Two stored answers (the second in two pieces) and three questions.</summary>
    Private Sub Guardar()
        ' The row with id 3 is inserted before the row with id 2, yet the grid is expected to show
        ' "Cambie el toner y limpie". The two pieces sharing preguntas_id 20 are therefore joined
        ' in id order, not in insertion order.
        Sql("INSERT INTO SelmeLio_respuestas (id, preguntas_id, respuesta, claves, id_preguntas_origen) VALUES (1, 10, 'Reinicie el equipo', 'impresora', 7), (3, 20, ' y limpie', 'toner', 8), (2, 20, 'Cambie el toner', 'toner', 8)")
        Sql("INSERT INTO PREGUNTAS_ORIGEN (IDPREGUNTA, DESCRIPCION_PREGUNTA) VALUES (7, 'La impresora no imprime'), (8, 'Se acaba el toner'), (9, 'La impresora hace ruido')")
        Sql("INSERT INTO PREGUNTAS_DESTINO (IDPREGUNTA, IDPREGUNTA_ORIGEN, NOMBRE_ARCHIVO) VALUES (1, 7, 'no imprime'), (2, 8, 'sin toner'), (3, 9, 'hace ruido')")
        ' Problemas codes equal the origin question ids (7, 8, 9), and the historial codes equal
        ' the preguntas_id values (10, 20). The delete tests read these tables back through
        ' Codigos.
        Sql("INSERT INTO Problemas (codigo) VALUES (7), (8), (9)")
        Sql("INSERT INTO Problemas_historial_solucion (codigo) VALUES (10), (20)")
    End Sub

    Private Sub Abrir()
        ventana = New frmPrincipal()
        ' Show runs inside Responder, like the other actions here that can raise a message. The
        ' load test expects Mensajes to stay empty.
        Responder(Sub() ventana.Show())
    End Sub

    ''' <summary>
    ''' Row numbers count the yellow key header rows as well as the answer rows. In the seeded data,
    ''' row 0 is the "impresora" header, row 1 its answer, row 2 the "toner" header and row 3 the
    ''' joined answer.
    ''' </summary>
    Private Function Celda(fila As Integer, columna As String) As Object
        Return ventana.gridRespuestas.Rows(fila).Cells(columna).Value
    End Function

    ''' <summary>Clicks the answer of a row and lets it fly into the reply.</summary>
    Private Sub Elegir(fila As Integer, Optional boton As String = Nothing)
        ' The optional button answers the question asked when the reply box already holds text:
        ' "Yes" appends the answer and "No" replaces it. When the reply box is empty, no question
        ' is expected.
        Responder(Sub() PulsarCelda(ventana.gridRespuestas, ventana.gridRespuestas.Columns("colRespuesta").Index, fila), boton)
        ' The chosen answer moves into the reply with lblMovRespuesta showing. DoEvents keeps
        ' pumping messages until the label hides, so the asserts read the finished reply. The
        ' five-second limit keeps a stuck animation from hanging the test.
        Dim limite As Date = Date.Now.AddSeconds(5)
        Do While ventana.lblMovRespuesta.Visible AndAlso Date.Now < limite
            Application.DoEvents()
        Loop
    End Sub

    Private Function Codigos(tabla As String) As String
        ' The inner ORDER BY fixes the order that group_concat joins codes in, giving strings such
        ' as "7,8,9". The table name is pasted into the SQL and only ever receives literal table
        ' names.
        Return CStr(Valor("SELECT group_concat(codigo) FROM (SELECT codigo FROM " & tabla & " ORDER BY codigo)"))
    End Function

    <Test>
    Public Sub AlAbrirListaLasRespuestasYLasPreguntas()
        Guardar()
        Abrir()
        Dim grid = ventana.gridRespuestas
        Assert.AreEqual(1, Celda(0, "indice"))
        Assert.AreEqual("impresora", Celda(0, "colRespuesta"))
        Assert.AreEqual(Color.Yellow, grid.Rows(0).Cells("Estado").Style.BackColor)
        Assert.AreEqual("Reinicie el equipo", Celda(1, "colRespuesta"))
        ' An answer row carries its origin id (7), its preguntas_id (10) and its key, which later
        ' become the Tags of the reply and question boxes.
        Assert.AreEqual({7L, 10L, "impresora"}, {Celda(1, "colIdProblema"), Celda(1, "colIdResolucion"), Celda(1, "colProblema")})
        Assert.AreEqual(2, Celda(2, "indice"))
        Assert.AreEqual("Cambie el toner y limpie", Celda(3, "colRespuesta"))
        Assert.AreEqual({7L, 8L, 9L}, ventana.gridPreguntas.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("IDPregunta").Value))
        CollectionAssert.IsEmpty(Mensajes)
    End Sub

    <Test>
    Public Sub BuscarListaLasPreguntasParecidas()
        Guardar()
        Abrir()
        ventana.txtBuscaRespuesta.Text = "IMPRESORA"
        ventana.cmdBuscarRespuesta.PerformClick()
        Dim filas = ventana.gridPreguntas.Rows.Cast(Of DataGridViewRow)
        Assert.AreEqual({7L, 9L}, filas.Select(Function(r) r.Cells("IDPregunta").Value))
        Assert.AreEqual({"no imprime", "hace ruido"}, filas.Select(Function(r) r.Cells("Descripcion").Value))
        ' Search results number indice from 0, while the header rows of the answer grid start at
        ' 1.
        Assert.AreEqual({0, 1}, filas.Select(Function(r) r.Cells("indice").Value))
    End Sub

    <Test>
    Public Sub BuscarConUnaLetraNoHaceNadaYSinCoincidenciaAvisa()
        Guardar()
        Abrir()
        ' A single letter leaves the three listed questions untouched and raises no message. Two
        ' letters that match nothing empty the grid and warn once.
        ventana.txtBuscaRespuesta.Text = "z"
        Responder(Sub() ventana.cmdBuscarRespuesta.PerformClick())
        Assert.AreEqual(3, ventana.gridPreguntas.Rows.Count)
        CollectionAssert.IsEmpty(Mensajes)
        ventana.txtBuscaRespuesta.Text = "zz"
        Responder(Sub() ventana.cmdBuscarRespuesta.PerformClick())
        Assert.AreEqual(0, ventana.gridPreguntas.Rows.Count)
        Assert.AreEqual({"No data found."}, Mensajes)
    End Sub

    <Test>
    Public Sub ElegirUnaRespuestaLaLlevaALaRespuestaAlCliente()
        Guardar()
        Abrir()
        Elegir(1)
        Assert.AreEqual("Reinicie el equipo", ventana.txtRespuestaCliente.Text)
        Assert.AreEqual(10L, ventana.txtRespuestaCliente.Tag)
        Assert.AreEqual("impresora", ventana.txtPreguntaCliente.Text)
        Assert.AreEqual(7L, ventana.txtPreguntaCliente.Tag)
        ' Row 3 is the joined toner answer. The reply already holds text here, so this choice and
        ' the next one each ask a question, giving the two messages counted below.
        Elegir(3, "Yes")
        Assert.AreEqual("Reinicie el equipo" & vbCrLf & "Cambie el toner y limpie", ventana.txtRespuestaCliente.Text.Trim())
        Elegir(1, "No")
        Assert.AreEqual("Reinicie el equipo", ventana.txtRespuestaCliente.Text)
        Assert.AreEqual(10L, ventana.txtRespuestaCliente.Tag)
        Assert.AreEqual(2, Mensajes.Count)
        StringAssert.StartsWith("¿Quieres concatenar", Mensajes(0))
    End Sub

    <Test>
    Public Sub BorrarUnaRespuestaPideConfirmacion()
        Guardar()
        Abrir()
        ' Ticking colSeleccionar only opens the confirmation panel, showing the key followed by
        ' the answer. Cancelling must leave every Problemas code in place.
        PulsarCelda(ventana.gridRespuestas, ventana.gridRespuestas.Columns("colSeleccionar").Index, 3)
        Assert.IsTrue(ventana.frEliminar.Visible)
        Assert.AreEqual("toner He obtenido la siguiente respuesta: Cambie el toner y limpie", ventana.lblDescripcion.Text)
        ventana.cmdCancelarEliminar.PerformClick()
        Assert.IsFalse(ventana.frEliminar.Visible)
        Assert.AreEqual("7,8,9", Codigos("Problemas"))

        PulsarCelda(ventana.gridRespuestas, ventana.gridRespuestas.Columns("colSeleccionar").Index, 1)
        ' This row is inserted after the panel opens. Its appearance in the grid after the
        ' deletion shows that the grid is reloaded from the database.
        Sql("INSERT INTO SelmeLio_respuestas (id, preguntas_id, respuesta, claves, id_preguntas_origen) VALUES (4, 30, 'Llame al tecnico', 'ruido', 9)")
        ventana.cmdEliminarProveedor.PerformClick()
        Assert.IsFalse(ventana.frEliminar.Visible)
        ' Deleting row 1 removes Problemas code 7 (its colIdProblema) and historial code 10 (its
        ' colIdResolucion).
        Assert.AreEqual("8,9", Codigos("Problemas"))
        Assert.AreEqual("20", Codigos("Problemas_historial_solucion"))
        Assert.AreEqual("Llame al tecnico", Celda(7, "colRespuesta"))
    End Sub

    <Test>
    Public Sub EnviarMandaLaPreguntaYLaRespuestaPorCorreo()
        Guardar()
        Abrir()
        For Each direccion In {"ana@empresa.es", "Luis.Gil@correo.com"}
            ventana.txtPreguntaCliente.Text = "La impresora no imprime"
            ventana.txtRespuestaCliente.Text = "Reinicie el equipo"
            ventana.txtEmail.Text = direccion
            ventana.cmdEnviar.PerformClick()
            Assert.AreEqual("", ventana.txtRespuestaCliente.Text)
            Assert.IsTrue(ventana.lblMensajeEnviado.Visible)
        Next
        ' Each sent mail is written as a text file in the Correo folder under Carpeta. Each
        ' address must match exactly one file, whose subject names the address and whose body is
        ' the question, a blank line and the answer.
        Dim correos = Directory.GetFiles(Path.Combine(Carpeta, "Correo")).Select(Function(f) File.ReadAllText(f)).ToList()
        Assert.AreEqual(2, correos.Count)
        For Each direccion In {"ana@empresa.es", "Luis.Gil@correo.com"}
            Dim correo = correos.Single(Function(c) c.Contains("To: " & direccion))
            StringAssert.Contains("Subject: Respuesta a tu pregunta: " & direccion, correo)
            StringAssert.Contains("La impresora no imprime" & vbCrLf & vbCrLf & "Reinicie el equipo", correo)
        Next
        CollectionAssert.IsEmpty(Mensajes)
    End Sub

    <Test>
    Public Sub EnviarAUnaDireccionMalEscritaAvisaYNoManda()
        Guardar()
        Abrir()
        ventana.txtRespuestaCliente.Text = "Reinicie el equipo"
        ' The three inputs lack the at sign, use a numeric domain, or have a domain with no dot.
        ' Focus is moved away before each click, so txtEmail being focused proves the form put
        ' focus back there.
        For Each direccion In {"ana.empresa.es", "12@34.56", "ana@empresa"}
            ventana.txtEmail.Text = direccion
            ventana.cmdBuscarRespuesta.Focus()
            Responder(Sub() ventana.cmdEnviar.PerformClick())
            Assert.IsTrue(ventana.txtEmail.Focused, direccion)
        Next
        Assert.AreEqual(Enumerable.Repeat("La dirección de correo electrónico no está escrita correctamente", 3), Mensajes)
        Assert.AreEqual("Reinicie el equipo", ventana.txtRespuestaCliente.Text)
        ' No Correo folder may exist, so no rejected address produced a mail file.
        Assert.IsFalse(Directory.Exists(Path.Combine(Carpeta, "Correo")))
    End Sub

    <Test>
    Public Sub PulsarUnaPreguntaParecidaLaPasaOLaBorra()
        Guardar()
        Abrir()
        ' Clicking a description copies its file name into the question box and its origin id (9)
        ' into the Tag.
        PulsarCelda(ventana.gridPreguntas, ventana.gridPreguntas.Columns("Descripcion").Index, 2)
        Assert.AreEqual("hace ruido", ventana.txtPreguntaCliente.Text)
        Assert.AreEqual(9L, ventana.txtPreguntaCliente.Tag)
        ' Row 1 is destination question 2, whose origin is 8. Adding historial code 2 lets the
        ' test show that deleting it removes Problemas 8 and historial 2, leaving 10 and 20.
        Sql("INSERT INTO Problemas_historial_solucion (codigo) VALUES (2)")
        PulsarCelda(ventana.gridPreguntas, ventana.gridPreguntas.Columns("Eliminar_1").Index, 1)
        Assert.IsTrue(ventana.frEliminar.Visible)
        StringAssert.StartsWith("sin toner He obtenido", ventana.lblDescripcion.Text)
        ventana.cmdEliminarProveedor.PerformClick()
        Assert.AreEqual("7,9", Codigos("Problemas"))
        Assert.AreEqual("10,20", Codigos("Problemas_historial_solucion"))
    End Sub
End Class
