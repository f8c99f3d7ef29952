' Part of the ConexionBD stand-in: UCASE, which the given SQL uses and SQLite lacks.
Imports Mono.Data.Sqlite

Namespace ConexionBD
    Friend Module FuncionesSql
        Private registradas As Boolean

        Sub Registrar()
            If registradas Then Return
            SqliteFunction.RegisterFunction(GetType(FuncionUCase))
            registradas = True
        End Sub
    End Module

    <SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FuncionUCase
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If args(0) Is Nothing OrElse IsDBNull(args(0)) Then Return DBNull.Value
            Return Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture).ToUpper()
        End Function
    End Class
End Namespace
