' Part of the ConexionBD stand-in: the functions of the given SQL that SQLite lacks.
Imports Mono.Data.Sqlite

Namespace ConexionBD
    Friend Module FuncionesSql
        Private registradas As Boolean

        Sub Registrar()
            If registradas Then Return
            SqliteFunction.RegisterFunction(GetType(FuncionUCase))
            SqliteFunction.RegisterFunction(GetType(FuncionLen))
            SqliteFunction.RegisterFunction(GetType(FuncionCharIndex))
            SqliteFunction.RegisterFunction(GetType(FuncionRight))
            SqliteFunction.RegisterFunction(GetType(FuncionGetDate))
            registradas = True
        End Sub

        ''' <summary>SQLite takes RIGHT for the join word; quoted, it calls the function below.</summary>
        Function Traducir(sql As String) As String
            Return Text.RegularExpressions.Regex.Replace(sql, "\bright\s*\(", """right""(", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End Function

        Function EsNulo(valor As Object) As Boolean
            Return valor Is Nothing OrElse IsDBNull(valor)
        End Function

        Function Texto(valor As Object) As String
            Return Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Module

    <SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FuncionUCase
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If EsNulo(args(0)) Then Return DBNull.Value
            Return Texto(args(0)).ToUpper()
        End Function
    End Class

    <SqliteFunction(Name:="LEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FuncionLen
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If EsNulo(args(0)) Then Return DBNull.Value
            Return CLng(Texto(args(0)).TrimEnd(" "c).Length)
        End Function
    End Class

    <SqliteFunction(Name:="CHARINDEX", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FuncionCharIndex
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If EsNulo(args(0)) OrElse EsNulo(args(1)) Then Return DBNull.Value
            Dim buscado As String = Texto(args(0))
            If buscado.Length = 0 Then Return 0L
            Return CLng(Texto(args(1)).IndexOf(buscado, StringComparison.OrdinalIgnoreCase) + 1)
        End Function
    End Class

    <SqliteFunction(Name:="RIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FuncionRight
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If EsNulo(args(0)) OrElse EsNulo(args(1)) Then Return DBNull.Value
            Dim cadena As String = Texto(args(0))
            Dim largo As Double = Math.Truncate(Convert.ToDouble(args(1), Globalization.CultureInfo.InvariantCulture))
            If largo < 0 Then Return DBNull.Value
            Return cadena.Substring(cadena.Length - CInt(Math.Min(largo, cadena.Length)))
        End Function
    End Class

    <SqliteFunction(Name:="GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class FuncionGetDate
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
