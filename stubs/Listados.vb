' Stand-in for the maker's Listados library (a report renderer), which cannot be had here: it
' writes the listing as a plain text file beside the program instead of a PDF.
Namespace Listados
    Public Class CrearListadoExternos
        Public Sub CrearListadoPreguntasRespuestas(bd As ConexionBD.ConexionBD, ut As Utilidades.Utilidades1, fechaHasta As Long, fechaDesde As Long, tabla As String)
            Dim filas As DataTable = bd.ConsultaBD_DataTable("SELECT * FROM " & tabla)
            Using listado As New StreamWriter(Path.Combine(Application.StartupPath, "Listado_" & tabla & ".txt"))
                listado.WriteLine(tabla & " " & fechaDesde & " - " & fechaHasta)
                For Each fila As DataRow In filas.Rows
                    listado.WriteLine(String.Join(" | ", fila.ItemArray))
                Next
            End Using
        End Sub
    End Class
End Namespace
