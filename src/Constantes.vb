' Constants and settings that the help window (frmAyuda) uses and no library of its Imports holds.
Imports System.Configuration

Public Module Constantes
    ' Tree titles and messages of LoadTreeData, LoadClientInfo and OnAddNodeClick.
    Public Const tit_ArbolGeneral As String = "Árbol general"
    Public Const tit_ArbolECP As String = "Árbol ECP"
    Public Const tit_ArbolMoney2 As String = "Árbol Money2"
    Public Const tit_ArbolAlarmas As String = "Árbol alarmas"
    Public Const TitComprobarAyuda As String = "Comprobar ayuda"
    Public Const tit_ArbolNtGeneral As String = "Árbol copias de seguridad"
    Public Const gcMellenor As String = "Cliente: "
    Public Const gcApellido As String = " "
    Public Const gcNoCliente As String = "Cliente no localizado"
    Public Const gcTrue As Boolean = True
    Public Const gcRespuesta_Seleccionada As String = "Respuesta seleccionada: "
    Public Const gcEligeNodoPadre As String = "Selecciona el Nodo Padre"
    Public Const gcAteCli360 As String = "Atención al cliente"
    Public ReadOnly addSignature As String = Utilidades.Configuracion.Titulo

    ' The tree of yesterday's searches (LoadCategoriesData, FillTreeNodes).
    Public Const TB_BUSQUEDA As String = "CNT_ARBOL_BUSQUEDA"
    Public Const CAMPO_ID As String = "ID"
    Public Const CAMPO_IDR As String = "IDREFERENCIA"
    Public Const CAMPO_PREGUNTA As String = "PREGUNTA"
    Public Const CAMPO_VISITAS As String = "VISITAS"
    Public Const CAMPO_IDTEXTORESPUESTA As String = "IDTEXTORESPUESTA"
    Public Const OP_IGUAL As String = " = "
    ''' <summary>Root id of the trees, as every other caller of the tree loaders passes it.</summary>
    Public Const idPadrePadre As Integer = 0

    ' Preview of the answer (CargarVistaPrevia).
    Public Const cv_audio As String = "Audio"
    Public Const cv_video As String = "Video"
    Public ReadOnly cont_url As String = ConfigurationManager.AppSettings("UrlContenidos")

    ' Attachments, listings, mails and the history grid (frmAyuda.Listado.vb).
    Public ReadOnly titulo As String = Utilidades.Configuracion.Titulo
    Public Const conArbCarg As String = "Programa del nodo actualizado correctamente."
    Public Const conArbNoSel As String = "Seleccione antes un nodo del árbol."
    Public Const opTit As String = "Seleccione el archivo que desea adjuntar"
    Public Const filtImagen As String = "Todos los archivos (*.*)|*.*"
    Public Const lanzFuera As Boolean = False
    Public ReadOnly casAyu30 As String = ConfigurationManager.AppSettings("CorreoAyuda")
    Public Const entidadenvio As String = "Consulta del árbol "
    Public ReadOnly titu2 As String = IO.Path.Combine(Application.StartupPath, "ListadoPreguntas.txt")
    Public Const salvListad As String = "Listado guardado correctamente."
    Public Const iBorrar As String = "EliminarEnvio"
    Public Const confirmBorr As String = "¿Desea borrar el envío seleccionado?"

    ''' <summary>Product kinds of a client's program, as category ids of LoadTreeData.</summary>
    Public Enum AyudasTipoProgramas
        Desconocido = 0
        Antivirus = 1
        Seguridad = 2
        CRM = 3
        GestionesInternas = 4
    End Enum

    ''' <summary>Keys of the permission tree (CreateLinkNode).</summary>
    Public NotInheritable Class ArbolClaves
        Public Const Tablas As String = "Tablas"
        Public Const Seleccionar As String = "Seleccionar"
        Public Const TablaGeneral As String = "TablaGeneral"
    End Class

    ''' <summary>The second database ("Azure"): its audio table and its connection string.</summary>
    Public NotInheritable Class classConexion
        Public NotInheritable Class tablas
            Public Shared ReadOnly numeroTabla As String() = {"AudiosRespuestas"}
        End Class

        Public NotInheritable Class conexionGeneral
            Public Shared ReadOnly conexion As String = ConfigurationManager.ConnectionStrings("General").ConnectionString
        End Class
    End Class
End Module
