''' <summary>
''' The jobs of frmAyuda, on the window opened as examples/AnfitrionAyuda opens it. Its Load, and
''' each job that reloads the trees, stop in LoadProgramData (hidden table and query names); the
''' host's handler takes that error and the window goes on.
''' </summary>
Public Class AyudaTests
    Inherits Base

    ''' <summary>
    ''' Collects error messages from two sources: Anotar, for errors that reach
    ''' Application.ThreadException, and Pulsar, for errors thrown by a click. Soltar empties it
    ''' after each test.
    ''' </summary>
    Private ReadOnly Errores As New List(Of String)

    Private Sub Anotar(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Errores.Add(e.Exception.Message)
    End Sub

    ''' <summary>The window as the host builds it.</summary>
    Private Function Nueva(codCliente As Long) As frmAyuda
        ' Hooked before the window is built, so that errors raised on the UI thread while it loads
        ' are recorded and the test goes on, as under the host's handler.
        AddHandler Application.ThreadException, AddressOf Anotar
        ' Built on the test connection and the startup path; in the stub this only sets disco_num
        ' to that path's root and proc to the processor count.
        Dim ut As New Utilidades.Utilidades1(bd.conexion, "", "", "", Application.StartupPath)
        ' Employee code "3" with no permission keys; codCliente goes straight to the window (77
        ' and 78 in the first test, -1 from Abrir).
        Return New frmAyuda(bd, ut, New PermisosEmpleado.PermisosEmpleado("3", ""), codCliente)
    End Function

    Private Function Abrir() As frmAyuda
        ' Client code -1 matches no row any test inserts, and Show rather than ShowDialog leaves
        ' the test free to drive the controls.
        Dim ventana As frmAyuda = Nueva(-1)
        ventana.Show()
        Return ventana
    End Function

    ''' <summary>A click whose job stops in the hidden names ends here, as in the host's handler.</summary>
    Private Sub Pulsar(boton As Button)
        ' PerformClick runs the handler on this thread, so an exception from the job surfaces
        ' here; it is recorded instead of failing the test, which then checks what the job left
        ' behind.
        Try
            boton.PerformClick()
        Catch ex As Exception
            Errores.Add(ex.Message)
        End Try
    End Sub

    <TearDown>
    Public Sub Soltar()
        ' Removes the handler that Nueva added, so that later tests do not record into this
        ' instance's list.
        RemoveHandler Application.ThreadException, AddressOf Anotar
        Errores.Clear()
        Mensajes.Clear()
    End Sub

    <Test>
    Public Sub LaVentanaSeAbreComoLaAbreElAnfitrion()
        Sql("INSERT INTO clientes (id, Codigo, Nombre, Apellido1, email) VALUES (5, 77, 'Ana', 'Ruiz', 'ana@example.com')")
        Sql("INSERT INTO ClientesTelefonos (Codigo, telefono, Email) VALUES (77, '600', 'ana@example.com')")
        Dim ventana As frmAyuda = Nueva(77)
        Dim visto As String = Nothing
        ' ShowDialog blocks until the window closes, so a timer ticking inside the dialog's
        ' message loop reads the loaded fields once and then clicks cmdSalir to close it; without
        ' that click the test would never return.
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   reloj.Stop()
                                   visto = ventana.txtEmail.Text & " | " & ventana.lblNomCliente.Text
                                   ventana.cmdSalir.PerformClick()
                               End Sub
        reloj.Start()
        ventana.ShowDialog()
        ' Name and first surname follow "Cliente: ", taken from the clientes row whose Codigo is
        ' 77; the e-mail address comes from the same data.
        Assert.AreEqual("ana@example.com | Cliente: Ana Ruiz", visto)
        ' For each field of frmAyuda that holds a control, TrimStart drops a leading underscore,
        ' so that a field named _cmdSalir must match a control named cmdSalir owned by this very
        ' form.
        For Each campo In GetType(frmAyuda).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly).Where(Function(c) GetType(Control).IsAssignableFrom(c.FieldType))
            Dim control As Control = CType(campo.GetValue(ventana), Control)
            Assert.AreEqual(campo.Name.TrimStart("_"c), control.Name)
            Assert.AreSame(ventana, control.FindForm(), control.Name)
        Next
        Assert.AreSame(ventana.frTextoAudio, ventana.cmdEnviarRespuestaTexto.Parent)
        ' The Tags of the seven buttons, concatenated in this order, must read 1 to 7.
        Assert.AreEqual("1234567", String.Concat({ventana.Button24, ventana.Button26, ventana.Button29, ventana.Button30, ventana.Button31, ventana.Button32, ventana.Button33}.Select(Function(b) b.Tag)))

        ' A client whose records hold no e-mail loads with an empty address.
        Sql("INSERT INTO clientes (id, Codigo, Nombre) VALUES (6, 78, 'Luis')")
        ' This client has no Apellido1 and no email, so the label ends after the first name and
        ' the address stays empty.
        Sql("INSERT INTO ClientesTelefonos (Codigo, telefono) VALUES (78, '601')")
        Dim otra As frmAyuda = Nueva(78)
        otra.Show()
        Assert.AreEqual(" | Cliente: Luis", otra.txtEmail.Text & " | " & otra.lblNomCliente.Text)
    End Sub

    <Test>
    Public Sub UnCorreoSinClienteNoLoLocaliza()
        Dim ventana As frmAyuda = Abrir()
        ventana.txtEmail.Text = "nadie@otro.es"
        ' An address that matches no client makes the label say it was not found and sets its Tag
        ' to 0.
        Pulsar(ventana.cmdBuscarCliente)
        Assert.AreEqual("Cliente " & vbCrLf & "NO Localizado...", ventana.lblNomCliente.Text)
        Assert.AreEqual(0, ventana.lblNomCliente.Tag)
    End Sub

    <Test>
    Public Sub EnviaLaRespuestaDeTextoAlCliente()
        Dim ventana As frmAyuda = Abrir()
        ventana.txtEmail.Text = "ana@example.com"
        ' Button11 shows frTextoAudio; cmdEnviarRespuestaTexto sits inside that panel, and
        ' PerformClick does nothing on a button that cannot be selected, so the panel must be open
        ' first.
        Pulsar(ventana.Button11)
        ventana.txtPreguntaCliente.Text = "No imprime"
        ventana.txtRespuestaTexto.Text = "Reinicie la impresora"
        Pulsar(ventana.cmdEnviarRespuestaTexto)
        ' Base.NuevaBase deletes the Correo folder, and the stub's Enviar writes one .eml file
        ' there for each message, so Single also proves that exactly one message was sent.
        Dim correo As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Carpeta, "Correo"), "*.eml").Single())
        StringAssert.Contains("To: ana@example.com", correo)
        StringAssert.Contains("Subject: Cnt: ana@example.com", correo)
        ' Question, blank line, then answer: the order in which the stub's EnviarMensajeAsistencia
        ' joins them.
        StringAssert.Contains("No imprime" & vbCrLf & vbCrLf & "Reinicie la impresora", correo)
    End Sub

    <Test>
    Public Sub EnviaLaRespuestaAlClienteSinNombreCargado()
        Dim ventana As frmAyuda = Abrir()
        ventana.txtEmail.Text = "ana@example.com"
        ventana.txtPreguntaCliente.Text = "No imprime"
        ventana.txtRespuestaCliente.Text = "Reinicie la impresora"
        Pulsar(ventana.cmdEnviar)
        Dim correo As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Carpeta, "Correo"), "*.eml").Single())
        StringAssert.Contains("Subject: Hola ana@example.com", correo)
        StringAssert.Contains("No imprime" & vbCrLf & vbCrLf & "Reinicie la impresora", correo)
    End Sub

    <Test>
    Public Sub UnaDireccionMalEscritaNoSeEnvia()
        Dim ventana As frmAyuda = Abrir()
        ventana.txtEmail.Text = "ana.example.com"
        Pulsar(ventana.Button11)
        ' Each invalid address opens a message box that would block the click; Responder closes it
        ' and keeps its text, so the two messages below come from these two buttons, in this
        ' order.
        Responder(Sub() Pulsar(ventana.cmdEnviarRespuestaTexto))
        Responder(Sub() Pulsar(ventana.cmdEnviar))
        Assert.AreEqual({"El formato del email del formato. Revise la dirección de correo.",
                         "El direción de correo no tiene el formato adecuado." & vbCrLf & "Debe contener alguna letra(minúscula o mayúscula), seguido de '@' y algún punto '.'."}, Mensajes)
        ' The folder exists only once the stub's Enviar has run, so its absence shows that neither
        ' button sent anything.
        Assert.IsFalse(Directory.Exists(Path.Combine(Carpeta, "Correo")))
    End Sub

    <Test>
    Public Sub SinNodoPadreElegidoNoSeCreaNiSeGraba()
        Dim ventana As frmAyuda = Abrir()
        Pulsar(ventana.Button11)
        Responder(Sub() Pulsar(ventana.cmdNuevo))
        Responder(Sub() Pulsar(ventana.Button3))
        Responder(Sub() Pulsar(ventana.cmdGrabarRespuestaTexto))
        ' With no tree node chosen, cmdNuevo and Button3 each ask for a parent node, and the save
        ' button gives the level message instead.
        Assert.AreEqual({"Selecciona el Nodo Padre", "Selecciona el Nodo Padre", "El registro ha cambiado de nivel anteriormente. Vuelva a realizar la búsqueda"}, Mensajes)
        Assert.IsFalse(ventana.Panel2.Visible)
        ' SQLite returns COUNT(*) as a 64-bit integer, hence the Long literal.
        Assert.AreEqual(0L, Valor("SELECT COUNT(*) FROM CNT_RESPUESTAS"))
    End Sub

    <Test>
    Public Sub ElPanelDeTextoYAudioSeMuestraCopiaElIdYSeCierra()
        Dim ventana As frmAyuda = Abrir()
        Pulsar(ventana.Button11)
        Assert.IsTrue(ventana.frTextoAudio.Visible)
        ' The panel is expected to open at exactly Label14's position.
        Assert.AreEqual(ventana.Label14.Location, ventana.frTextoAudio.Location)
        ventana.txtIdAudio.Text = "42"
        Pulsar(ventana.Button12)
        Assert.AreEqual("42", Clipboard.GetText())
        Pulsar(ventana.cmdCerrarAudio)
        Assert.IsFalse(ventana.frTextoAudio.Visible)
    End Sub

    <Test>
    Public Sub LaVistaPreviaEnlazaElDocumentoDeLaCategoria()
        Dim ventana As frmAyuda = Abrir()
        Pulsar(ventana.Button26)
        ventana.txtRespuestaCliente.Text = "Reinicie"
        ' The answer is wrapped in <p> tags and followed by a download link that carries 2 in both
        ' query parameters, with the spacing exactly as written; Button26 is the button whose Tag
        ' is 2.
        Dim vista As String = "<p>Reinicie<p><a href= http://localhost/contenidos/enlaces_documentos.aspx?opcionDocumento=2&idEnlace=2  target='_top'><b>Descargar Documento</b></a>"
        Assert.AreEqual(vista, ventana.lblVistaPrevia.Text)
        Pulsar(ventana.Button5)
        Assert.AreEqual(vista, Clipboard.GetText())
    End Sub

    <Test>
    Public Sub CargaElCorreoDelClienteYLoGuardaEnEnviados()
        Dim ventana As frmAyuda = Abrir()
        Dim eml As String = Path.Combine(Application.StartupPath, "consulta.eml")
        Dim enviados As String = Path.Combine(Application.StartupPath, "Enviados")
        File.WriteAllText(eml, "From: Ana Ruiz <ana@example.com>" & vbCrLf & "Subject: Consulta" & vbCrLf & vbCrLf & "No imprime")
        Try
            Pulsar(ventana.Button22)
            Assert.AreEqual("ana@example.com | Ana Ruiz | No imprime", ventana.txtEmail.Text & " | " & ventana.lblNomCliente.Text & " | " & ventana.lblConsultaCliente.Text)
            ' Loading the message moves the file from the startup folder into Enviados rather than
            ' copying it.
            Assert.IsFalse(File.Exists(eml))
            Assert.IsTrue(File.Exists(Path.Combine(enviados, "consulta.eml")))
        Finally
            ' Runs even when an assert fails, so that a leftover .eml file or Enviados folder
            ' cannot affect later tests; File.Delete does not throw when the file is already gone.
            File.Delete(eml)
            If Directory.Exists(enviados) Then Directory.Delete(enviados, True)
        End Try
    End Sub
End Class
