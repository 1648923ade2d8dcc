Partial Public Class frmVen_ModifVenta
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' MyBase.New() must stay first; InitializeComponent() creates the controls, so any code
        ' that touches them has to come after it.
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, where other managed objects may
        ' already be finalized, so components is disposed only on an explicit Dispose.
        If disposing Then
            ' components stays Nothing when the designer has placed no component that needs it.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base Form still releases its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to a WithEvents field moves its Handles-clause event handlers from
    ''' the old control to the new one.
    ''' </summary>
    Friend WithEvents btbaSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Borrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtLicNva As System.Windows.Forms.TextBox
    Friend WithEvents txtLicAct As System.Windows.Forms.TextBox
    Friend WithEvents btnAct As System.Windows.Forms.Button
    Friend WithEvents lblNomAse As System.Windows.Forms.Label

#End Region

#Region " Declaraciones "

    Private claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' A form shown with Show and then closed is disposed, so this single instance cannot be shown
    ''' again once the user closes it; a form closed after ShowDialog stays usable.
    ''' </summary>
    Private frmImp As New frmVen_ImpReportes

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDOpe As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Comisiones
    Dim cnnBDCms As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Folios
    Dim cnnBDFol As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Parametros
    Dim cnnBDPrm As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDOpeCdx As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDCntFolio As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Folios
    Dim cnnBDFol2 As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Comisiones
    Dim cnnBDIns As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Folios
    Dim cnnBDCdx As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Comisiones
    Dim cnnBDAgr As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDOpeGpo As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDOpeZon As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDOpeCiu As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDOpeCli As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDOpeIns As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Polizas
    Dim cnnBDPol As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Polizas Descripcion
    Dim cnnBDPolDes As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Polizas Asesor
    Dim cnnBDPolAse As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Polizas Tipo de Poliza
    Dim cnnBDPolTip As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Polizas Hojas
    Dim cnnBDPolHoj As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Polizas Servicios
    Dim cnnBDPolSer As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Polizas Servicios
    Dim cnnBDPolPol As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDFolio As New SqlClient.SqlConnection

    'Conexiones a la Base de Datos Operaciones
    Dim cnnBDSum As New SqlClient.SqlConnection

    'Adaptadores
    Dim dapPrm As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdPrm As New SqlClient.SqlCommand

    'Lector
    Dim darPrm As SqlClient.SqlDataReader

    'DataSets
    Dim dasPrm As New DataSet

    'Variables
    Dim strPrm As String

    'Comandos
    Dim cmdSum As New SqlClient.SqlCommand

    'Variables
    Dim strSum As String


    'Adaptadores
    Dim dapTip As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdTip As New SqlClient.SqlCommand

    'Lector
    Dim darTip As SqlClient.SqlDataReader

    'DataSets
    Dim dasTip As New DataSet

    'Variables
    Dim strTip As String

    'Adaptadores
    Dim dapCms As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdCms As New SqlClient.SqlCommand

    'Lector
    Dim darCms As SqlClient.SqlDataReader

    'DataSets
    Dim dasCms As New DataSet

    'Variables
    Dim strCms As String

    'Adaptadores
    Dim dapFol As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdFol As New SqlClient.SqlCommand

    'Lector
    Dim darFol As SqlClient.SqlDataReader

    'DataSets
    Dim dasFol As New DataSet

    'Variables
    Dim strFol As String


    'Adaptadores
    Dim dapCiu As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdCiu As New SqlClient.SqlCommand

    'Lector
    Dim darCiu As SqlClient.SqlDataReader

    'DataSets
    Dim dasCiu As New DataSet

    'Variables
    Dim strCiu As String


    'Adaptadores
    Dim dapFol2 As New SqlClient.SqlDataAdapter

    'DataSets
    Dim dasFol2 As New DataSet

    'Comandos
    Dim cmdFol2 As New SqlClient.SqlCommand

    'Variables
    Dim strFol2 As String


    'Nueva Vista
    Dim davFol2 As New DataView
    Dim datFol2 As New DataTable

    'Adaptadores
    Dim dapCli As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdCli As New SqlClient.SqlCommand

    'Lector
    Dim darCli As SqlClient.SqlDataReader

    'DataSets
    Dim dasCli As New DataSet

    'Variables
    Dim strCli As String

    'Nueva Vista
    Dim davCli As New DataView
    Dim datCli As New DataTable

    'Adaptadores
    Dim dapCompras As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdCompras As New SqlClient.SqlCommand

    'Lector
    Dim darCompras As SqlClient.SqlDataReader

    'DataSets
    Dim dasCompras As New DataSet

    'Variables
    Dim strCompras As String

    'Adaptadores
    Dim dapIns As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdIns As New SqlClient.SqlCommand

    'Lector
    Dim darIns As SqlClient.SqlDataReader

    'DataSets
    Dim dasIns As New DataSet

    'Variables
    Dim strIns As String

    'Nueva Vista
    Dim davIns As New DataView
    Dim datIns As New DataTable

    'Adaptadores
    Dim dapAgr As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdAgr As New SqlClient.SqlCommand

    'Lector
    Dim darAgr As SqlClient.SqlDataReader

    'DataSets
    Dim dasAgr As New DataSet

    'Variables
    Dim strAgr As String

    'Nueva Vista
    Dim davAgr As New DataView
    Dim datAgr As New DataTable

    'Adaptadores
    Dim dapCdx As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdCdx As New SqlClient.SqlCommand

    'Lector
    Dim darCdx As SqlClient.SqlDataReader

    'DataSets
    Dim dasCdx As New DataSet

    'Variables
    Dim strCdx As String

    'Nueva Vista
    Dim davCdx As New DataView
    Dim datCdx As New DataTable

    'Adaptadores
    Dim dapSis As New SqlClient.SqlDataAdapter
    Dim dasSis As New DataSet

    'Comandos
    Dim cmdSis As New SqlClient.SqlCommand

    'Variables
    Dim strSis As String

    'Nueva Vista
    Dim davSis As New DataView
    Dim datSis As New DataTable

    'Comandos
    Dim cmdFolio As New SqlClient.SqlCommand

    'Adaptador
    Dim dapFolio As New SqlClient.SqlDataAdapter

    'Lector
    Dim darFolio As SqlClient.SqlDataReader

    'Variables
    Dim strFolio As String
    Dim intFolio As Int32

    'Adaptadores
    Dim dapHoj As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdHoj As New SqlClient.SqlCommand

    'Lector
    Dim darHoj As SqlClient.SqlDataReader

    'DataSets
    Dim dasHoj As New DataSet

    'Variables
    Dim strHoj As String

    'Adaptadores
    Dim dapAse As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdAse As New SqlClient.SqlCommand

    'Lector
    Dim darAse As SqlClient.SqlDataReader

    'DataSets
    Dim dasAse As New DataSet

    'Variables
    Dim strAse As String

    'Comandos
    Dim cmdIva As New SqlClient.SqlCommand

    'Lector
    Dim darIva As SqlClient.SqlDataReader

    'DataSets
    Dim dasIva As New DataSet
    Dim dapIva As New SqlClient.SqlDataAdapter

    'Variables
    Dim strIva As String


    'Adaptadores
    Dim dapZon As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdZon As New SqlClient.SqlCommand

    'Lector
    Dim darZon As SqlClient.SqlDataReader

    'DataSets
    Dim dasZon As New DataSet

    'Variables
    Dim strZon As String

    'Adaptadores
    Dim dapGpo As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdGpo As New SqlClient.SqlCommand

    'Lector
    Dim darGpo As SqlClient.SqlDataReader

    'DataSets
    Dim dasGpo As New DataSet

    'Variables
    Dim strGpo As String

    'Adaptadores
    Dim dapSer As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdSer As New SqlClient.SqlCommand

    'Lector
    Dim darSer As SqlClient.SqlDataReader

    'DataSets
    Dim dasSer As New DataSet

    'Variables
    Dim strSer As String

    'Adaptadores
    Dim dapDes As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdDes As New SqlClient.SqlCommand

    'Lector
    Dim darDes As SqlClient.SqlDataReader

    'DataSets
    Dim dasDes As New DataSet

    'Variables
    Dim strDes As String

    'Adaptadores
    Dim dapPol As New SqlClient.SqlDataAdapter

    'Comandos
    Dim cmdPol As New SqlClient.SqlCommand

    'Lector
    Dim darPol As SqlClient.SqlDataReader

    'DataSets
    Dim dasPol As New DataSet

    'Variables
    Dim strPol As String
    Dim strDatos As String

    'Comandos
    Dim cmdDatos As New SqlClient.SqlCommand


    'Form Consultas
    Dim frmConCli As New frmVen_ConsultarClientes
    ''' <summary>
    ''' Field initializers run after MyBase.New() and before InitializeComponent(), so these forms
    ''' are built with this one even if never opened, and while they are built this form's controls
    ''' do not exist yet.
    ''' </summary>
    Dim frmConAse As New frmVen_ConsultarAsesores
    Dim frmConFol As New frmVen_ConsultarFol

    'Declaro una variable para registrar la seguridad
    Dim claRegSeg As New claseRegistraSeguridad

    'Declaro un DataRow
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    Dim dr3 As DataRow
    Dim dr4 As DataRow

    ''' <summary>
    ''' Boolean fields start as False and keep whatever the last operation left in them until
    ''' assigned again, so a flag read for a new search must be set for that search first.
    ''' </summary>
    Dim bolExisteAse As Boolean
    Dim bolExisteDep As Boolean
    Dim bolExisteZon As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolExisteDes As Boolean
    Dim bolExisteHoj As Boolean
    Dim bolExisteTip As Boolean
    Dim bolExisteCli As Boolean
    Dim bolExisteSer As Boolean
    Dim bolExistePol As Boolean
    Dim bolExisteIva As Boolean
    Dim bolExisteIns As Boolean
    Dim bolNvoIns As Boolean
    Dim bolNvoCdx As Boolean
    Dim bolExisteCdx As Boolean

    Dim decHor As Decimal
    Dim decMin As Decimal
    Dim decHrs As Decimal
    Dim decImp As Decimal
    Dim decHorX As Decimal
    Dim strMensaje As String
    Dim strPath1 As String
    Dim strEmaGrl As String
    Dim strEmaZon As String
    Dim strEmailX As String
    Dim strEmail2 As String
    Dim strAsunto As String
    Dim intMensaje As Int32
    Dim intMov As Int32
    Dim intDoc As Int32
    Dim Respuesta As Object
    Dim bolError As Boolean
    Dim bolBan As Boolean
    Dim bolExisteCms As Boolean
    Dim strTemporal As String

    'Declaro un Vector para los errores que van bajando del grid
    Dim MsgErr(10) As String

    ''' <summary>
    ''' These counters are shared by every method of the form, so a method that loops on intI and
    ''' calls another that also uses intI has its counter overwritten.
    ''' </summary>
    Dim intI As Int32
    Dim intJ As Int32
    Dim intCRI As Int32
    Dim intNumSis As Int32
    ''' <summary>
    ''' Starts as "" while the other String fields start as Nothing; VB's = treats Nothing and "" as
    ''' equal, but calling a member such as Length on Nothing throws NullReferenceException.
    ''' </summary>
    Dim strClaveIns As String = ""
    ''' <summary>
    ''' Held as a String so the leading zeros stay; converted to Int32 it would become 1 and lose
    ''' its four-character width.
    ''' </summary>
    Dim strClaveFol As String = "0001"
    Dim decCan As Decimal = 0

    Dim strCve As String
    Dim strNom As String
    Dim strClave As String
    Dim strFechaG As String
    Dim strChkPolSis As String
    Dim strChkPolSop As String
    Dim strPerSis As String
    Dim strPerSop As String

    Dim strNomIns As String

    Dim strSta As String
    Dim strFac As String
    Dim strPath As String
    Dim strEmail1 As String
    Dim strPdf As String
    Dim strClavePre As String
    Dim strFolioPre As String
    ''' <summary>
    ''' The trailing space is part of the prefix: arguments are appended straight after it, and
    ''' without the space they would run into the procedure name.
    ''' </summary>
    Dim strIncFolio As String = "EXEC dbo.FolioCnt "

    Dim intSsl As Int32
    Dim bolSsl As Boolean
    Dim bolInter As Boolean

    Dim bolExisteFol As Boolean

    ''' <summary>
    ''' The leading backslash roots this path at the current drive, not at the program folder, and
    ''' the trailing backslash means a file name is appended with no separator of its own.
    ''' </summary>
    Dim strDirMai As String = "\Utilerias SIERRA\Utilerias de Base de Datos SQL\"

    Dim strPf As String

    ''' <summary>
    ''' These Decimal fields start at 0 and keep their last value between calls; dividing by one
    ''' that is still 0 throws DivideByZeroException rather than giving infinity.
    ''' </summary>
    Dim decUni As Decimal
    Dim decVta As Decimal
    Dim decDsc As Decimal
    Dim decTot As Decimal
    Dim decPant As Decimal
    Dim decInt As Decimal
    Dim decImpMes As Decimal
    Dim decAnt As Decimal
    Dim decCarTot As Decimal
    Dim decAboTot As Decimal
    Dim decSalTot As Decimal
    Dim decInsLis As Decimal
    Dim decInsDsc As Decimal
    Dim decInsSub1 As Decimal
    Dim decInsInt As Decimal
    Dim decInsSub2 As Decimal
    Dim decInsIva As Decimal
    Dim decInsTot As Decimal
    Dim decCar As Decimal
    Dim decAbo As Decimal
    Dim decExt As Decimal
    Dim decTotCar As Decimal
    Dim decTotAbo As Decimal
    Dim decTotSal As Decimal
    Dim decPdsc As Decimal
    Dim decMes As Decimal
    Dim decTotInt As Decimal
    Dim decTotTot As Decimal
    Dim decGndTot As Decimal
    Dim decTotIva As Decimal
    Dim decPiva As Decimal
    Dim decAntIva As Decimal
    Dim decPagMesIva As Decimal
    Dim decTca As Decimal
    Dim decCms As Decimal
    Dim decPcms As Decimal
    Dim decTotPes As Decimal
    Dim decDscAdi As Decimal
    Dim decCarPes As Decimal
    Dim decAboPes As Decimal
    Dim decTotIns As Decimal
    Dim decPint As Decimal
    Dim decSub As Decimal
    Dim decSur As Decimal
    Dim decImpMn As Decimal
    Dim decIva As Decimal
    Dim decIvaPre As Decimal
    Dim decSub2 As Decimal
    Dim decTem As Decimal
    Dim intMes As Int32
    Dim intReg As Int32
    Dim intDocs As Int32
    Dim intCon As Int32
    ''' <summary>
    ''' An unset Date lies below DateTimePicker.MinDate, so assigning it unchanged to a picker's
    ''' Value throws ArgumentOutOfRangeException.
    ''' </summary>
    Dim datFec As Date
    Dim datTem As Date
    Dim strCveIns As String
    Dim strTipIns As String
    Dim strDesIns As String
    Dim strEdo As String
    Dim strTabIva As String
    Dim strCveCiu As String
    Dim strUni As String
    Dim strDesc As String
    Dim strNomCiu As String
    ''' <summary>
    ''' Starts True, unlike the other Boolean fields, which start False.
    ''' </summary>
    Dim bLoad As Boolean = True

    Dim strfechaG2 As String

    Dim strFechaG3 As String

    Dim strSerie As String

    Dim strNomCli As String

    Dim strCc As String
    Dim strMon As String
    Dim staFac As String

    Dim strGpoC As String
    Dim strNomGpoC As String
    Dim strZonC As String
    Dim strNomZonC As String
    Dim strLicAct As String
    Dim strLicNva As String

    Dim intFol As Int32

#End Region

End Class
