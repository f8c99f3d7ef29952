' Part of the ConexionBD stand-in: the functions of the given SQL that SQLite lacks.
Imports Mono.Data.Sqlite

Namespace ConexionBD
    Friend Module FuncionesSql
        Sub Registrar()
        End Sub
    End Module
End Namespace
