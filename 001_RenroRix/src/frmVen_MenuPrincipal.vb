' Holds the form-level state of the main menu window: helper and licensing objects, dialog forms,
' SQL Server connections, and per-area groups of command, adapter, reader, dataset and view
' objects. It also holds the designer's menu, toolbar and status bar controls, plus working
' variables for costs, paths and user data. Every field is declared at class level, so all methods
' of this partial class share it, and it keeps its value between event handlers. No field here has
' an initializer, so reference fields start as Nothing, numbers at zero and Booleans at False
' until a method assigns them. The import lets the SqlClient types below be written without their
' namespace.
Imports System.Data.SqlClient

Partial Public Class frmVen_MenuPrincipal

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' A class-level Dim makes this field, and every other Dim field below, Private to the class:
    ''' all of its partial parts can see it, but other forms cannot.
    ''' </summary>
    Dim frmMsgConecSql As frmVen_MsgConecSql

    Dim claExhibeLogo As claseExhibeLogo
    Dim claLicMacAdr As claseMacAdr ' clase para obtener las macs de las tarjetas de red disponibles
    Dim claLicMacAdrVista As claseMacAdrVista
    Dim claLeerSSkey As claseLeerSSkey ' clase para leer el archivo RenroRixSS.key

    ''' <summary>
    ''' Form fields stay Nothing until a method creates the form, so code that shows one or reads
    ''' from it must assign it first.
    ''' </summary>
    Dim frmSplash As frmVen_Splash
    Dim frmAcceso As frmPol_Acceso
    Dim frmfin As frmVen_Fin
    Dim frmAnoOperacion As frmVen_AnoOperacion
    Dim frmAcercaDe As frmVen_AcercaDe
    Dim claValFormatoFecha As claseValidarFormatoFecha
    Dim claLicsServidor As claseLicsServidor
    Dim InstalaLicencia As claseInstalaLicencia ' clase para instalar la licencia de uso
    ''' <summary>
    ''' These five fields use namespace-qualified types, so their classes sit outside this class's
    ''' namespace and are reached through their full names.
    ''' </summary>
    Dim ActualizaBDope As dllActualizaBDOpe.claActBDOpe
    Dim ActualizaBDPol As dllActualizaBDPol.claActBDPol
    Dim ActualizaSsDat As dllActualizaSsDat.claActSsDat
    Dim ActualizaSskey As dllActualizaSsKey.claActSsKey
    Dim InstServSierra As dllInstServSierra.claInstServSierra
    Dim claVersionAut As claseVersionAutorizada

    ''' <summary>
    ''' Each database area gets its own SqlConnection. One connection can serve only one open
    ''' SqlDataReader at a time unless multiple active result sets are enabled, so separate
    ''' connections let readers on different areas stay open together.
    ''' </summary>
    Dim cnnBDOpe As SqlConnection
    Dim cnnBDAut As SqlConnection
    Dim cnnBDOpeCiu As SqlConnection
    Dim cnnBDOpePrm As SqlConnection
    Dim cnnBDPol As SqlConnection
    Dim cnnBDCxc As SqlConnection
    Dim cnnBDCnt As SqlConnection
    ''' <summary>
    ''' Unlike its neighbours, this is a String, not a connection object, so it can be kept and
    ''' reused to build new SqlConnection instances.
    ''' </summary>
    Dim strcnnBDOpe As String
    Dim cnnBDOpeCdx As SqlConnection
    Dim cnnBDFol2 As SqlConnection
    Dim cnnBDSum As SqlConnection
    ''' <summary>
    ''' From here, fields come in groups that share a suffix, such as Sum, Fol2, Lic, Ciudades,
    ''' Version, Ope, Cnt, Cxc, Cdx, Rec, Bas, Ins, Plu, Parametros, Prm, Opciones and Anos. Each
    ''' group holds the adapter, dataset, command, reader, SQL text, view or table for one area, so
    ''' the fields of one group should change together when its query changes.
    ''' </summary>
    Dim cmdSum As SqlCommand
    Dim strSum As String
    Dim dapFol2 As SqlDataAdapter
    Dim dasFol2 As DataSet
    Dim cmdFol2 As SqlCommand
    Dim strFol2 As String
    ''' <summary>
    ''' A DataView filters and sorts the rows of its DataTable without copying them, so edits made
    ''' through the view reach the underlying table.
    ''' </summary>
    Dim davFol2 As DataView
    Dim datFol2 As DataTable
    Dim dapLic As SqlDataAdapter
    Dim cmdLic As SqlCommand
    ''' <summary>
    ''' While a SqlDataReader is open, its connection is busy; the reader must be closed before
    ''' another command runs on the same connection.
    ''' </summary>
    Dim darLic As SqlDataReader
    Dim strLic As String
    Dim dapCiudades As SqlDataAdapter
    Dim dasCiudades As DataSet
    Dim cmdCiudades As SqlCommand
    Dim darCiudades As SqlDataReader
    Dim strCiudades As String
    Dim windir As String
    Dim strBDOpe As String
    Dim strDir As String
    Dim dapVersion As SqlDataAdapter
    Dim dasVersion As DataSet
    Dim cmdVersion As SqlCommand
    Dim darVersion As SqlDataReader
    Dim strVersion As String
    Dim strVector As String
    Dim strVectorZero As String
    ''' <summary>
    ''' Integer counters such as this start at zero and, being fields, keep their last value between
    ''' calls unless a method resets them.
    ''' </summary>
    Dim intKont As Integer
    Dim dapOpe As SqlDataAdapter
    Dim dasOpe As DataSet
    Dim darOpe As SqlDataReader
    Dim cmdOpe As SqlCommand
    Dim davOpe As DataView
    Dim strOpe As String
    Dim dapCnt As SqlDataAdapter
    Dim darCnt As SqlDataReader
    Dim cmdCnt As SqlCommand
    Dim dapCxc As SqlDataAdapter
    Dim dasCxc As DataSet
    Dim darCxc As SqlDataReader
    Dim cmdCxc As SqlCommand
    Dim davCxc As DataView
    Dim strcxc As String
    Dim dapCdx As SqlDataAdapter
    Dim dasCdx As DataSet
    Dim cmdCdx As SqlCommand
    Dim strCdx As String
    Dim davCdx As DataView
    Dim datCdx As DataTable
    Dim dapRec As SqlDataAdapter
    Dim dasRec As DataSet
    Dim cmdRec As SqlCommand
    Dim strRec As String
    Dim davRec As DataView
    Dim datRec As DataTable
    Dim darRec As SqlDataReader
    Dim dapBas As SqlDataAdapter
    Dim dasBas As DataSet
    Dim cmdBas As SqlCommand
    Dim darBas As SqlDataReader
    Dim strBas As String
    Dim davBas As DataView
    Dim datBas As DataTable
    Dim dapIns As SqlDataAdapter
    Dim dasIns As DataSet
    Dim cmdIns As SqlCommand
    Dim darIns As SqlDataReader
    Dim strIns As String
    Dim davIns As DataView
    Dim datIns As DataTable
    Dim dapPlu As SqlDataAdapter
    Dim dasPlu As DataSet
    Dim cmdPlu As SqlCommand
    Dim darPlu As SqlDataReader
    Dim strPlu As String
    Dim davPlu As DataView
    Dim datPlu As DataTable
    Dim dapParametros As SqlDataAdapter
    Dim dasParametros As DataSet
    Dim darParametros As SqlDataReader
    Dim cmdParametros As SqlCommand
    Dim strParametros As String
    Dim dapPrm As SqlDataAdapter
    Dim dasPrm As DataSet
    Dim darPrm As SqlDataReader
    Dim cmdPrm As SqlCommand
    Dim strPrm As String
    Dim strPrmReg As String
    Dim dapOpciones As SqlDataAdapter
    Dim dasOpciones As DataSet
    Dim strOpciones As String
    Dim strNombre As String
    Dim strVectorOpciones As String
    Dim cnnBDSEG As SqlConnection
    Dim dapAnos As SqlDataAdapter
    Dim dasAnos As DataSet
    Dim darTemp As SqlDataReader
    Dim strAnos As String
    Dim cmdAnos As SqlCommand
    Dim strClaveAnos As String
    Dim strDatos As String
    Dim cmdDatos As SqlCommand
    Dim intIr As Integer
    Dim intJr As Integer
    Dim intSegundos As Integer
    ''' <summary>
    ''' These flags start False, so any check that runs before a method sets them takes the False
    ''' branch.
    ''' </summary>
    Dim bolExisteRegistro As Boolean
    Dim bolAutorizaLicencia As Boolean
    Dim bolAutorizafecha As Boolean
    Dim ExisteCarpeta As Boolean
    Dim bolErrLicPc As Boolean
    Dim strVectorAnos As String
    Dim strUsuarioSistema As String
    Dim strManual As String
    Dim strDoc As String
    ''' <summary>
    ''' These types are nested in Module1 and are reached through its name.
    ''' </summary>
    Dim strRegistroLicencia As Module1.RegistroLicencia
    Dim strLicenciaTemporal As Module1.LicenciaTemporal

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses; assigning a different
    ''' control to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents mnuAltPag As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepEdoCta As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepFol As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltSer As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepPag As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepFac As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepPed As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltFac As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepEdoCtaRes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStaFac As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem

    ' variable para la fecha de inicio de uso del renroRixSS.key
    ' en cuanto arranca el sistema en su modo de prueba 

    Dim dr1 As DataRow
    ''' <summary>
    ''' Like dr1, this DataRow is Nothing until a row is assigned, and reading a column from it
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Dim dr2 As DataRow

    Dim claLic As claseLicenciamiento

    Dim claLeerLicmacAdr As claseLeerLicMacAdr

    Dim claValUtiKeyDoc As claseValidaUtiKeyDoc

#End Region

#Region "Declaracion"
    Dim strClaveRec As String
    Dim strClaveBas As String

    '_______________No Borrar
    Dim strFiltro As String
    Dim strFilRad As String
    Dim decPmi As Decimal ' porcentaje de margen de utilidad
    ''' <summary>
    ''' Decimal arithmetic is base ten, so money values such as 0.1 add exactly; the cost and price
    ''' fields here keep that precision only while they are not mixed with Double.
    ''' </summary>
    Dim decPreVta As Decimal
    Dim decPorCto1 As Decimal ' porcentaje para el calculo previo del costo
    Dim decPorCto2 As Decimal
    Dim decCtoRec As Decimal ' costo previo al margen de utilidad
    Dim decPde As Decimal ' porcentaje de devolucion de embarque
    Dim decCtoBas As Decimal ' precio de compra en unidad de compra
    Dim decCto As Decimal ' costo original del producto
    Dim decFr As Decimal ' factor para convertir de unidad de compra a unidad de inventario
    Dim decCtoMap As Decimal ' costo de materiales primas
    Dim decCtoMao As Decimal ' costo de mano de obra
    Dim decCtoEqu As Decimal ' costo de equipo
    Dim decCtoDir As Decimal ' costo directo total
    Dim decManInt As Decimal ' costo de mantenimiento e instalacion
    Dim decUsoHer As Decimal ' costo de uso de herramienta
    Dim decCtoInd As Decimal ' costo indirecto
    Dim decCtoUni As Decimal ' costo unitario

    Dim intJ As Integer
    Dim intI As Integer
    Dim intOpc As Integer
    Dim intMaxOpc As Integer
    ''' <summary>
    ''' The array has no size until a method assigns one, so indexing it before then throws; its
    ''' bounds are whatever that assignment gives.
    ''' </summary>
    Dim ctrlMenu As System.Windows.Forms.MenuItem()
    Dim strClave As String
    Dim strClaveCnt As String
    Dim intAA As Integer
    ''' <summary>
    ''' Declared as Object, so any value stored here is boxed, and comparisons on it are resolved at
    ''' run time rather than checked at compile time.
    ''' </summary>
    Dim Respuesta As Object
    ''' <summary>
    ''' Process fields hold a process only after a method starts or assigns one, and are Nothing
    ''' otherwise.
    ''' </summary>
    Dim proLoc As Process
    Dim strPathFs As String
    Dim strDirSie As String
    Dim strPF As String
    Dim strPF2 As String
    Dim strPathWget As String
    Dim strPathCalc As String
    Dim strRegistro As String
    Dim strServidor As String
    Dim strFue As String
    Dim strDes As String
    Dim RegSvr As Module1.RegistroServidor
    Dim bolExisteLicPc As Boolean
    Dim strSelCarp As String
    Dim strPathPos As String
    Dim strPathTrfOpe As String
    Dim strPathBdriveZBack As String
    Dim strPathBdriveZBack2 As String
    Dim strClaveInt As String
    Dim proProc As Process
    Dim intRec As Integer
    Dim bolExisteRec As Boolean
    Dim bolError As Boolean
    Dim staCnxCxc As String
    Dim intK As Integer
    Dim intLinea As Integer
    Dim intReg As Integer
    Dim intMax As Integer
    Dim intMesOpe As Integer
    ''' <summary>
    ''' This string array stays Nothing until assigned, so reading its Length or an element before
    ''' then throws.
    ''' </summary>
    Dim strSupT As String()
    Dim strPathOrder As String
    Dim strAscb As String
    Dim strOrder1 As String
    Dim strNumPlu As String
    Dim strNomPlu As String
    Dim strNcoPlu As String
    Dim staCnx As String
    Dim strPath As String
    Dim strCveCiu As String
    Dim decPr1Plu As Decimal
    Dim decPr2Plu As Decimal
    Dim decPr3Plu As Decimal

    Dim intVer As Integer
    Dim strRota As String

    Dim strSistema As String
    Dim strArchivo As String
    Dim strMensaje As String
    ''' <summary>
    ''' In Visual Basic .NET, the As clause applies to every name in the list, so str1 and str2 are
    ''' both String.
    ''' </summary>
    Dim str1, str2 As String
    Dim strArch As String

    Dim strTem As String
    Dim strRegTem As Module1.RegistroTem
    Dim strTip2 As String
    Dim strTipDat As String
    Dim RegCarpeta As CARPETA
    Dim strPathDocs As String
    Dim intSel As Integer
    Dim strVerSO As String

    Dim strNumAse As String
    Dim strNomAse As String
    Dim strNumCli As String
    Dim strNomFis As String
    Dim strNomCom As String

#End Region

#Region " Código generado por el Diseñador de Windows Forms "

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' This designer container groups the components placed in it, and disposing the container
    ''' disposes each of them.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents mnuAltas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReportes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantenimiento As System.Windows.Forms.MenuItem
    Friend WithEvents mnuManPar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConSeg As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBorSeg As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAcercaDe As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so handlers can touch controls directly,
    ''' but a slow handler freezes the window while it runs.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents btbaSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btbaSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Calculadora As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TomarFotos As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btbaAyuda As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Informacion As System.Windows.Forms.ToolBarButton
    Friend WithEvents sbaPrincipal As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' Each panel is its own field, so a method can set one panel's text without touching the
    ''' others.
    ''' </summary>
    Friend WithEvents sbpNumeroEmpresa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNombreEmpresa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNumeroUsuario As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNombreUsuario As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Conexion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpServidorAutorizado As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpLicenciaPc As System.Windows.Forms.StatusBarPanel
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogoF As System.Windows.Forms.PictureBox
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblNomMes As System.Windows.Forms.Label
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltVta As System.Windows.Forms.MenuItem
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents mnuRepVta As System.Windows.Forms.MenuItem
    Friend WithEvents Hojas As System.Windows.Forms.ToolBarButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

    Friend WithEvents lblMsgBDCxc As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip

    Friend WithEvents mnuAltPagConv As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBorFol As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVta As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCmsPag As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCmsGen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepCms As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepVtaMes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepVtaAnu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSalVenc As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picNet As System.Windows.Forms.PictureBox
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltIns As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCotizar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents PicSierra As System.Windows.Forms.PictureBox
    Friend WithEvents PicCfd As System.Windows.Forms.PictureBox
#End Region

#Region "Declaracion"

    ''' <summary>
    ''' String fields start as Nothing, not as empty text; String.IsNullOrEmpty covers both cases,
    ''' while calling Length on Nothing throws.
    ''' </summary>
    Dim strNumSis As String
    Dim strNomSis As String
    Dim strNomSol As String

    Dim strDesAse As String
    Dim strHorAse As String
    Dim strTieAse As String
    ''' <summary>
    ''' A Date field with no assignment holds Date.MinValue, which a check can compare against to
    ''' tell whether a method has set it.
    ''' </summary>
    Dim datFecAse As Date
    Dim decCtoAse As Decimal
    Dim decSum As Decimal

    Dim strNumIns As String
    Dim strNomIns As String

    Dim strCnx As String
    Dim strPsw As String

    Dim strManualSis As String
    Dim strPathManOtr As String
    Dim strDirUti As String

    ''' <summary>
    ''' This field stays Nothing until an instance is created, and any call through it before then
    ''' throws.
    ''' </summary>
    Dim FuncCls As EncDecMD5

    Dim strNomSvr As String
    Dim strPathSsDat As String

    ''' <summary>
    ''' While assigned, the reader and writer hold an open file; text written through the writer
    ''' reaches the file only once it is flushed or closed, and both must be closed to release the
    ''' file.
    ''' </summary>
    Dim objStreamReader As IO.StreamReader
    ''' <summary>
    ''' Object-typed result fields take the type of whatever call fills them, so any member access
    ''' on them is late-bound.
    ''' </summary>
    Dim objDesencriptado As Object
    Dim objStreamWriter As IO.StreamWriter
    Dim objEncriptado As Object
    Dim strKey As String
    Dim strVerSft As String
    Dim strSvrSqlCnx As String ' variable para guardar el nombre del servidor
    Dim strCnnBDAut As String

    ''' <summary>
    ''' This field starts at zero, so any amount computed from it before a method loads a value
    ''' comes out as zero.
    ''' </summary>
    Dim decPorIva As Decimal

    Dim strSis As String

    Dim bolexisteUso As Boolean

    Dim strLinea As String

#End Region

End Class
