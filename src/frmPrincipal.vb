' Builds the main form around an injected database connection, utilities object, employee
' permissions and an optional client code. The constructor stores those dependencies before laying
' out and colouring the form, because the colouring step reads the connection and utilities.
' Several flags and identifiers take their starting values from the embedded resource readers when
' each instance is created.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form


    'Declaramos una variable de clase del formulario

    Dim _problemIdToDelete As Long = EmbeddedResources.EmbeddedDataReader.ReadInt32(14500)
    Dim _resolutionIdToDelete As Long = EmbeddedResources.EmbeddedDataReader.ReadInt32(14504)
    Dim _animationTarget As Point
    Dim _animationSlope As Double
    Dim _animationIntercept As Double
    Dim _movementStep As Integer
    ''' <summary>
    ''' Each flag is True only when the embedded integer is nonzero.
    ''' </summary>
    Dim _concatenateAnswer As Boolean = (EmbeddedResources.EmbeddedDataReader.ReadInt32(14508) <> 0)
    Dim _greetByEmail As Boolean = (EmbeddedResources.EmbeddedDataReader.ReadInt32(14512) <> 0)
    Dim _searchText As String = ""
    Dim _respuestaActual As String = ""
    Dim _isNewAnswer As Boolean = (EmbeddedResources.EmbeddedDataReader.ReadInt32(14516) <> 0)
    Dim _autoSaveEnabled As Boolean = (EmbeddedResources.EmbeddedDataReader.ReadInt32(14520) <> 0)

    Dim _answersBindingSource As New BindingSource
    Dim _questionText As String = ""
    Dim _programKind As String = ""
    Dim _isInitialized As Boolean = (EmbeddedResources.EmbeddedDataReader.ReadInt32(14524) <> 0)
    Dim _isLegacyConnection As Boolean = (EmbeddedResources.EmbeddedDataReader.ReadInt32(14528) <> 0)
    Dim _databaseKind As String = EmbeddedResources.EmbeddedStringReader.ReadString(36583)
    Private Shared _activeInstance As frmPrincipal

    ''' <summary>
    ''' When no client code is passed, _codCliente is -1.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, _
                  _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, _
                  Optional _codCliente As Long = -1)
        _database = _bd
        _utilities = _ut
        _clientCode = _codCliente
        _employeeAccess = _empleadoAcceso
        ' This must follow the assignments above, since colouring uses _database and _utilities.
        ApplyLayoutAndTheme()
    End Sub

    Private Sub ApplyLayoutAndTheme()
        InitializeComponent()
        ' This runs after InitializeComponent so the form's controls already exist when colouring
        ' is applied.
        Dim colorF As New Redimensionar.Colorear(_database.conexion, _utilities.disco_num, _utilities.proc)
        colorF.ColorearFormulario(Me)
    End Sub


End Class
