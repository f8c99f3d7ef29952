' Stand-in for the maker's Utilidades library, which cannot be had here: only the members the
' program calls.
Namespace Utilidades
    Public Class Utilidades1
        ''' <summary>Root of the disk the program runs from.</summary>
        Public disco_num As String
        ''' <summary>Number of processors of this machine.</summary>
        Public proc As Integer

        Public Sub New(conexion As Mono.Data.Sqlite.SqliteConnection, parametro1 As String, parametro2 As String, parametro3 As String, ruta As String)
            disco_num = Path.GetPathRoot(ruta)
            proc = Environment.ProcessorCount
        End Sub
    End Class

    Public Module Avisos
        ''' <summary>The text of an alert, as a message box shows it.</summary>
        Public Function Alertas(texto As String) As String
            Return texto
        End Function
    End Module

    Public Class Configuracion
        Public Shared Titulo As String = "Gestión del conocimiento"
    End Class

    ''' <summary>Separators of the texts that frmPrincipal joins and splits.</summary>
    Public Class Conversiones
        Public Const separadorFraseRespuesta As String = vbCrLf
        Public Const separadorCadenas As String = " - "
        Public Const ubicacionEmailsCliente As Integer = 0
    End Class

    Public Class DesdeBaseDatos
        ''' <summary>The id that stands for "no row found".</summary>
        Public Const cSinResultado As Integer = 0
    End Class
End Namespace
