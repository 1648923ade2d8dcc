' Sets up a partial Windows Forms class, frmVen_ModVta2: its constructor, its disposal and the
' fields it holds for its lifetime. On construction, VB runs MyBase.New first, then every field
' initializer below, then InitializeComponent, so all connections, adapters, commands, data sets,
' dialogs and lookup forms already exist before any designer code runs. Dispose frees the
' components container only on the disposing path and always defers to the base form.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmVen_ModVta2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The disposing flag is True for an explicit Dispose call and False on the finalizer path,
    ''' where components is left untouched.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form can always release its own handle and resources.
        MyBase.Dispose(disposing)
    End Sub

#Region "Declaraciones"
    ''' <summary>
    ''' Created along with the form, so each new frmVen_ModVta2 gets its own instance.
    ''' </summary>
    Private claExhibeLogo As New claseExhibeLogo
    Private frmImp As New frmVen_ImpReportes                                      'ACTIVACION DE REPORTES

    'conexiones a la base de datos
    Private cnnBDOpe As New SqlConnection
    ''' <summary>
    ''' Each connection is a separate object with no connection string set here, so it cannot be
    ''' opened until one is assigned.
    ''' </summary>
    Private cnnBDCms As New SqlConnection
    Private cnnBDFol As New SqlConnection

    Private cnnBDPrm As New SqlConnection
    Private cnnBDOpeCdx As New SqlConnection
    Private cnnBDCntFolio As New SqlConnection
    Private cnnBDFol2 As New SqlConnection
    Private cnnBDIns As New SqlConnection
    Private cnnBDCdx As New SqlConnection

    Private cnnBDAgr As New SqlConnection
    Private cnnBDOpeGpo As New SqlConnection
    Private cnnBDOpeZon As New SqlConnection
    Private cnnBDOpeCiu As New SqlConnection
    Private cnnBDOpeCli As New SqlConnection
    Private cnnBDOpeIns As New SqlConnection

    Private cnnBDPol As New SqlConnection
    Private cnnBDPolDes As New SqlConnection
    Private cnnBDPolAse As New SqlConnection
    Private cnnBDPolTip As New SqlConnection
    Private cnnBDPolHoj As New SqlConnection
    Private cnnBDPolSer As New SqlConnection
    Private cnnBDPolPol As New SqlConnection
    Private cnnBDFolio As New SqlConnection

    'adaptadores y dataset
    Private dapPrm As New SqlDataAdapter, cmdPrm As New SqlCommand, dasPrm As New DataSet
    Private dapTip As New SqlDataAdapter, cmdTip As New SqlCommand, dasTip As New DataSet
    Private dapCms As New SqlDataAdapter, cmdCms As New SqlCommand, dasCms As New DataSet
    Private dapFol As New SqlDataAdapter, cmdFol As New SqlCommand, dasFol As New DataSet
    Private dapCiu As New SqlDataAdapter, cmdCiu As New SqlCommand, dasCiu As New DataSet
    ''' <summary>
    ''' This group, like the Cli, Ins, Agr, Cdx and Sis groups, also holds a DataView and a
    ''' DataTable in addition to the DataSet.
    ''' </summary>
    Private dapFol2 As New SqlDataAdapter, dasFol2 As New DataSet, cmdFol2 As New SqlCommand, davFol2 As New DataView, datFol2 As New DataTable
    Private dapCli As New SqlDataAdapter, cmdCli As New SqlCommand, dasCli As New DataSet, davCli As New DataView, datCli As New DataTable
    Private dapCompras As New SqlDataAdapter, cmdCompras As New SqlCommand, dasCompras As New DataSet
    Private dapIns As New SqlDataAdapter, cmdIns As New SqlCommand, dasIns As New DataSet, davIns As New DataView, datIns As New DataTable
    Private dapAgr As New SqlDataAdapter, cmdAgr As New SqlCommand, dasAgr As New DataSet, davAgr As New DataView, datAgr As New DataTable
    Private dapCdx As New SqlDataAdapter, cmdCdx As New SqlCommand, dasCdx As New DataSet, davCdx As New DataView, datCdx As New DataTable
    Private dapSis As New SqlDataAdapter, dasSis As New DataSet, cmdSis As New SqlCommand, davSis As New DataView, datSis As New DataTable
    ''' <summary>
    ''' This pair has no DataSet of its own.
    ''' </summary>
    Private cmdFolio As New SqlCommand, dapFolio As New SqlDataAdapter
    Private dapHoj As New SqlDataAdapter, cmdHoj As New SqlCommand, dasHoj As New DataSet
    Private dapAse As New SqlDataAdapter, cmdAse As New SqlCommand, dasAse As New DataSet
    Private cmdIva As New SqlCommand, dasIva As New DataSet, dapIva As New SqlDataAdapter
    Private dapZon As New SqlDataAdapter, cmdZon As New SqlCommand, dasZon As New DataSet
    Private dapGpo As New SqlDataAdapter, cmdGpo As New SqlCommand, dasGpo As New DataSet
    Private dapSer As New SqlDataAdapter, cmdSer As New SqlCommand, dasSer As New DataSet
    Private dapDes As New SqlDataAdapter, cmdDes As New SqlCommand, dasDes As New DataSet
    ''' <summary>
    ''' cmdDatos is a standalone command with no adapter or DataSet paired to it.
    ''' </summary>
    Private dapPol As New SqlDataAdapter, cmdPol As New SqlCommand, dasPol As New DataSet, cmdDatos As New SqlCommand

    'Formularios de consulta
    Private frmConCli As New frmVen_ConsultarClientes
    Private frmConAse As New frmVen_ConsultarAsesores
    Private frmConIns As New frmVen_ConsultarInsumos
    Private frmConAgr As New frmVen_ConAgr
    ''' <summary>
    ''' Each lookup form is built eagerly, so each one exists for as long as this form does.
    ''' </summary>
    Private frmConFol As New frmVen_ConsultarFol

    Private opfExplorador As New OpenFileDialog
    Private proProc As New Process
    ''' <summary>
    ''' In VB the bound 10 is the upper index, so the array holds 11 strings, indexes 0 through 10.
    ''' </summary>
    Private MsgErr(10) As String 'Arreglo con mensajes de error

    Private strClaveIns As String = ""
    ''' <summary>
    ''' Kept as a string so the leading zeros of the four-character value survive.
    ''' </summary>
    Private strClaveFol As String = "0001"
    Private decCan As Decimal = 0

    'Declara una cadena para manejar el incremento de folios
    Private strIncFolio As String = "EXEC dbo.FolioCnt "
    ''' <summary>
    ''' Starts and ends with a backslash, so it is rooted on the current drive and a file name can
    ''' be appended directly.
    ''' </summary>
    Private strDirMai As String = "\Utilerias SIERRA\Utilerias de Base de Datos SQL\"
    ''' <summary>
    ''' Starts True for each new instance of the form.
    ''' </summary>
    Private bLoad As Boolean = True
    Private claRegSeg As New claseRegistraSeguridad
#End Region
End Class
