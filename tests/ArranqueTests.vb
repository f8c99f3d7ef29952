''' <summary>
''' Starts the program the way its application object does and checks that the main window shows
''' saved answers. The test stores one answer whose origin-question id 7 matches a PREGUNTAS_ORIGEN
''' row and a PREGUNTAS_DESTINO row. It then creates MyApplication by reflection (its constructor is
''' not public), runs OnCreateMainForm, takes MainForm and shows it. The stored answer text must
''' then appear in the third cell of the second row of gridRespuestas.
''' </summary>
Public Class ArranqueTests
    Inherits Base

    <Test>
    Public Sub ElArranqueAbreLaVentanaPrincipalConLasRespuestasGuardadas()
        Sql("INSERT INTO SelmeLio_respuestas (id, preguntas_id, respuesta, claves, id_preguntas_origen) VALUES (1, 10, 'Reinicie el equipo', 'impresora', 7)")
        Sql("INSERT INTO PREGUNTAS_ORIGEN (IDPREGUNTA, DESCRIPCION_PREGUNTA) VALUES (7, 'La impresora no imprime')")
        Sql("INSERT INTO PREGUNTAS_DESTINO (IDPREGUNTA, IDPREGUNTA_ORIGEN, NOMBRE_ARCHIVO) VALUES (1, 7, 'impresora.txt')")
        ' The main form that My.Application creates when the program starts.
        Dim aplicacion = Activator.CreateInstance(GetType(frmPrincipal).Assembly.GetType("GestionConocimiento.My.MyApplication"), True)
        Dim privado = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        aplicacion.GetType().GetMethod("OnCreateMainForm", privado).Invoke(aplicacion, Nothing)
        Dim ventana = CType(aplicacion.GetType().GetProperty("MainForm", privado).GetValue(aplicacion), frmPrincipal)
        ventana.Show()
        Assert.AreEqual("Reinicie el equipo", ventana.gridRespuestas.Rows(1).Cells(2).Value)
    End Sub
End Class
