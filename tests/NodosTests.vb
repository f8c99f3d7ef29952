''' <summary>
''' FrmCrearNodos as frmAyuda opens it, and the permission tree and answers of frmAyuda.
''' </summary>
Public Class NodosTests
    Inherits Base

    ''' <summary>FrmCrearNodos as OnAddNodeClick builds it: parent node 5 of the given tree table.</summary>
    Private Function Nodos(tabla As String, Optional padre As Integer = 5) As FrmCrearNodos
        Dim ut As New Utilidades.Utilidades1(bd.conexion, "", "", "", Carpeta)
        Return New FrmCrearNodos(bd, ut, New PermisosEmpleado.PermisosEmpleado("1", ""), padre, tabla, 0, "Árbol general  ¿Qué?", "Rama", 7)
    End Function

    ''' <summary>Shows the dialog modally, clicks the buttons in turn once it shows, and returns its result.</summary>
    Private Function Pulsar(f As FrmCrearNodos, ParamArray botones As Button()) As DialogResult
        Dim r As DialogResult
        AddHandler f.Shown, Sub()
                                For Each b In botones
                                    b.PerformClick()
                                Next
                            End Sub
        Responder(Sub() r = f.ShowDialog())
        Return r
    End Function

    <Test>
    Public Sub LosCombosDeCrearNodosSiguenLaTablaDelArbol()
        For Each caso In {({ConexionBD.ConexionBD.gc360, "TIPO_1_4"}), ({ConexionBD.ConexionBD.gcComprobar, "TIPO_2_4"}), ({ConexionBD.ConexionBD.gcAyudaCopiaSeg, "OPCION_1"})}
            Dim f = Nodos(caso(0))
            f.Show()
            Assert.AreEqual(4, f.cbPrograma.Items.Count)
            Assert.AreEqual(caso(1), f.cbTipoPrograma.Items(f.cbTipoPrograma.Items.Count - 1), caso(0))
            Assert.AreEqual({0, 0}, {f.cbPrograma.SelectedIndex, f.cbTipoPrograma.SelectedIndex})
        Next
    End Sub

    <Test>
    Public Sub CancelarCierraCrearNodosConCancel()
        Dim f = Nodos(ConexionBD.ConexionBD.gc360)
        Assert.AreEqual(DialogResult.Cancel, Pulsar(f, f.cmdCancelar))
        Assert.IsEmpty(Mensajes)
    End Sub

    <Test>
    Public Sub SinNombreNiPadreCrearNodosNoHaceNada()
        Dim f = Nodos(ConexionBD.ConexionBD.gc360, 0)
        f.txtNomNodo.Text = ""
        Assert.AreEqual(DialogResult.Cancel, Pulsar(f, f.cmdAceptar, f.cmdEliminarProveedor, f.cmdCancelar))
        Assert.IsEmpty(Mensajes)
    End Sub

    ''' <summary>Their SQL and second connection are placeholder tokens: each job tells of the failed
    ''' connection, then of the record, and hands OK back to frmAyuda.</summary>
    <Test>
    Public Sub CrearDesdeAnteriorYDesligarDevuelvenOK()
        For Each caso In {({"cmdAceptar", "MENSAJE_REGISTRO_CREADO"}), ({"Button1", "MENSAJE_REGISTRO_CREADO"}), ({"cmdEliminarProveedor", "MENSAJE_REGISTRO_BORRADO"})}
            Dim f = Nodos(ConexionBD.ConexionBD.gc360)
            Mensajes.Clear()
            Assert.AreEqual(DialogResult.OK, Pulsar(f, CType(f.Controls(caso(0)), Button)), caso(0))
            StringAssert.Contains("CADENA_CONEXION_PLACEHOLDER", Mensajes(0))
            Assert.AreEqual(caso(1), Mensajes.Last())
        Next
    End Sub

    ''' <summary>The host's handler (examples/AnfitrionAyuda): an error of the window is reported and the window goes on.</summary>
    Private Shared Sub Informar(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Console.Error.WriteLine("frmAyuda: " & e.Exception.Message)
    End Sub

    <SetUp>
    Public Sub Atender()
        AddHandler Application.ThreadException, AddressOf Informar
    End Sub

    <TearDown>
    Public Sub Soltar()
        RemoveHandler Application.ThreadException, AddressOf Informar
    End Sub

    ''' <summary>frmAyuda as the host opens it, for an employee with the given permission keys.</summary>
    Private Function Ayuda(permisos As String) As frmAyuda
        Dim f As New frmAyuda(bd, New Utilidades.Utilidades1(bd.conexion, "", "", "", Carpeta), New PermisosEmpleado.PermisosEmpleado("1", permisos))
        f.Show()
        ' Under Mono the first message box after a form shows closes at once without this pump.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Saving the tree (Yes) ends at dr("") of nuevoIdArbol, an empty literal of the given code.
    ''' A link node's kind follows its own keys (hidden, so empty here), not the employee's.</summary>
    <Test>
    Public Sub PermisosLlenaElArbolDelEmpleadoYSinConfirmarNoGraba()
        For Each caso In {({"Tablas", "TablaGeneral"}), ({"Ventas", "TablaGeneral"})}
            Dim f = Ayuda(caso(0))
            Responder(Sub() f.Button1.PerformClick(), "No")
            Dim nodos As Integer = f.trvPermisos.GetNodeCount(True)
            Responder(Sub() f.Button1.PerformClick(), "No")
            Assert.AreEqual(nodos, f.trvPermisos.GetNodeCount(True))
            Assert.IsInstanceOf(Of frmAyuda.Permisos)(f.trvPermisos.Nodes(0).Tag)
            Assert.AreEqual(caso(1), CType(f.trvPermisos.Nodes(0).Nodes(0).Tag, frmAyuda.Permisos).formulario)
        Next
        Assert.AreEqual(Enumerable.Repeat("Desea Grabar los Cambios?", 4), Mensajes)
        Assert.AreEqual(0, Valor("SELECT COUNT(*) FROM arbol"))
    End Sub
End Class
