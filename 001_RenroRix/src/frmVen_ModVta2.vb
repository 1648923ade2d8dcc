' Holds the instance-level state of a Windows Forms form: SqlDataReader fields each paired by name
' suffix with a String field, plus Boolean flags, Decimal amounts, Integer counters, Date values
' and assorted strings. Every Dim here is a class-level field, so each member of the partial class
' reads and writes the same copy for as long as the form instance lives. A value set by one
' handler is therefore still there when another runs. Nothing here assigns a value, so each field
' starts at its type's default: Nothing for references and strings, False for Booleans and zero
' for numbers.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Public Class frmVen_ModVta2
    Inherits System.Windows.Forms.Form

#Region " Windows Forms"

#Region "Variables y objetos"

#Region "Variables, ó procedimientos para validar y consultar Ventas, por ejemplo"


    ''' <summary>
    ''' A SqlDataReader held in a field stays open until Close or Dispose is called on it. While it
    ''' is open, its connection cannot execute another reader unless MultipleActiveResultSets is
    ''' enabled, so each reader here must be closed before the next query on the same connection.
    ''' </summary>
    Dim darPrm As SqlDataReader
    Dim strPrm As String

    Dim darTip As SqlDataReader
    Dim strTip As String

    Dim darCms As SqlDataReader
    Dim strCms As String

    Dim darFol As SqlDataReader
    Dim strFol As String

    Dim darCiu As SqlDataReader
    Dim strCiu As String

    ''' <summary>
    ''' Unlike its neighbors, strFol2 has no SqlDataReader declared beside it.
    ''' </summary>
    Dim strFol2 As String

    Dim darCli As SqlDataReader
    Dim strCli As String

    'DATOS DE LAS COMPRAS
    Dim darCompras As SqlDataReader
    Dim strCompras As String


    Dim darIns As SqlDataReader
    Dim strIns As String

    Dim darAgr As SqlDataReader
    Dim strAgr As String

    Dim darCdx As SqlDataReader
    Dim strCdx As String

    Dim strSis As String

    Dim darFolio As SqlDataReader
    Dim strFolio As String
    ''' <summary>
    ''' intFolio starts at 0, so a read before assignment yields 0 rather than Nothing.
    ''' </summary>
    Dim intFolio As Integer

    Dim darHoj As SqlDataReader
    Dim strHoj As String

    Dim darAse As SqlDataReader
    Dim strAse As String

    Dim darIva As SqlDataReader
    Dim strIva As String

    'UBICACIÓN GEOGRAFICA
    Dim darZon As SqlDataReader
    Dim strZon As String

    Dim darGpo As SqlDataReader
    Dim strGpo As String

    'EQUIPOS

    Dim darSer As SqlDataReader
    Dim strSer As String

    Dim darDes As SqlDataReader
    Dim strDes As String


    Dim darPol As SqlDataReader
    Dim strPol As String


    Dim strDatos As String


    ''' <summary>
    ''' A Stream kept in a field is not released when a method ends; it stays open until it is
    ''' closed or disposed explicitly.
    ''' </summary>
    Dim stmRuta As System.IO.Stream

    ''' <summary>
    ''' In Visual Basic one As clause covers every name in the list, so dr1 through dr4 are all
    ''' DataRow, each Nothing until assigned.
    ''' </summary>
    Dim dr1, dr2, dr3, dr4 As DataRow


    ''' <summary>
    ''' These flags default to False, so each one reads as not existing until code sets it to True.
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


    'V2.1.0.5
    Dim decHor, decMin, decHrs, decImp, decHorX As Decimal
    'V2.1.0.5

    Dim strMensaje As String
    'Mails
    Dim strPath1 As String
    Dim strEmaGrl As String
    Dim strEmaZon As String
    Dim strEmailX As String
    Dim strEmail2 As String
    Dim strAsunto As String
    Dim intMensaje As Integer


    Dim intMov As Integer
    Dim intDoc As Integer
    ' V1.1.6.10
    Dim Respuesta As Object
    Dim bolError As Boolean
    Dim bolBan As Boolean
    ' V1.1.6.10

    Dim bolExisteCms As Boolean

    Dim strTemporal As String

    ''' <summary>
    ''' intI, intJ and intCRI are all Integer under the single As clause. As fields they keep their
    ''' last value between calls instead of resetting the way method locals would.
    ''' </summary>
    Dim intI, intJ, intCRI As Integer

    Dim intNumSis As Integer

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

    'V3.2.0.3
    Dim intSsl As Integer
    Dim bolSsl As Boolean
    Dim bolInter As Boolean
    Dim bolExisteFol As Boolean
    'V3.2.0.3
    Dim strPf As String
#End Region

#Region "Variables para Nómina"
    'FORMATO DE LOS CAMPOS
    'Variables para FOLIO
    Dim decUni As Decimal

    ''' <summary>
    ''' Decimal stores base-10 digits exactly: 0.1D + 0.2D equals 0.3D, whereas Double gives
    ''' 0.30000000000000004, so sums kept in these fields do not drift from binary rounding.
    ''' </summary>
    Dim decImpMn As Decimal
    'Variables para VENTAS Y SERVICIOS
    Dim decVta As Decimal
    Dim decDsc As Decimal
    Dim decTot As Decimal

    'Variables para PAGOS PROGRAMADOS
    Dim decPant As Decimal
    Dim decInt As Decimal
    Dim decImpMes As Decimal
    Dim decAnt As Decimal
    'Variables para TOTALES DE VENTAS Y SERVICIOS
    Dim decCarTot As Decimal
    Dim decAboTot As Decimal
    Dim decSalTot As Decimal

    'Variables para FORMATO Y VALIDACION DE INSUMOS
    Dim decInsLis As Decimal
    Dim decInsDsc As Decimal
    Dim decInsSub1 As Decimal
    Dim decInsInt As Decimal
    Dim decInsSub2 As Decimal
    Dim decInsIva As Decimal
    Dim decInsTot As Decimal

    'Variables para PAGOS REALIZADOS
    Dim decCar As Decimal
    Dim decAbo As Decimal
    'Variables para PAGOS EXTRAS
    Dim decExt As Decimal
    'Totales en Grilla
    Dim decTotCar As Decimal
    Dim decTotAbo As Decimal
    Dim decTotSal As Decimal
    'Varibale para porcentaje Descuent
    Dim decPdsc As Decimal
    'Variable para Mensualidad
    Dim decMes As Decimal
    'Variable tasa de interes
    Dim decTotInt As Decimal
    'Variable para total de total :)
    Dim decTotTot As Decimal
    'Variable para grand total
    Dim decGndTot As Decimal
    '121012
    Dim decTotIva As Decimal
    ''' <summary>
    ''' Like every Decimal field here, decPiva starts at 0, and dividing a Decimal by zero throws
    ''' DivideByZeroException rather than returning infinity.
    ''' </summary>
    Dim decPiva As Decimal

    'ANTICIPO MAS IVA
    Dim decAntIva As Decimal
    Dim decPagMesIva As Decimal

    'Variable para tipo de cambio, comision y pocentaje de comision
    Dim decTca As Decimal
    Dim decCms As Decimal
    Dim decPcms As Decimal

    Dim decTotPes As Decimal

    Dim decDscAdi As Decimal
    Dim decCarPes As Decimal
    Dim decAboPes As Decimal

    Dim decTotIns As Decimal

    Dim decSub As Decimal
    Dim decSur As Decimal

    Dim decIva As Decimal
    Dim decIvaPre As Decimal
    Dim decSub2 As Decimal

    'VARIABLES PARA FECHA E HISTORIAL DE PAGO

    Dim intMes As Integer
    Dim intReg As Integer
    Dim intDocs As Integer
    Dim intCon As Integer

    ''' <summary>
    ''' Date fields default to Date.MinValue, not the current date, so datFec and datTem hold that
    ''' minimum until assigned.
    ''' </summary>
    Dim datFec As Date
    Dim datTem As Date

    'VARIABLES PARA INSUMOS
    Dim strCveIns As String
    Dim strTipIns As String
    Dim strDesIns As String
    ' V1.1.6.12
    Dim strEdo As String
    Dim strTabIva As String
    ' V1.1.6.12

    Dim strCveCiu As String
    Dim strUni As String
    Dim strDesc As String

    'BITACORA DEL SISTEMA
    Dim strNomCiu As String
    'V1.1.1.2
    'V1.1.1.2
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

#End Region

    ''' <summary>
    ''' Follows the Windows Forms designer convention of an IContainer that collects non-visual
    ''' components so they can be disposed along with the form; it is Nothing until a container is
    ''' created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

#End Region
End Class
