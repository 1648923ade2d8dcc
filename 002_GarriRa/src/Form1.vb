' Declares the state of a Windows Forms form: its controls, a family of ADO.NET objects grouped by
' a shared name suffix (connection, command, adapter, reader, dataset, view, table), and integer,
' boolean and string working fields. Every one of these is an instance field, so all methods of
' the partial class share them and their values persist between calls. Field initializers run when
' the form object is created, before the constructor body calls InitializeComponent. Option Strict
' Off permits implicit narrowing conversions and late-bound calls on Object values such as
' Respuesta, while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On 
Imports System.Data
Imports System.data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates the controls and assigns them to the WithEvents fields;
    ''' assigning a WithEvents field is what attaches any Handles-clause handlers, so those fields
    ''' are Nothing and no control events are wired until this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The disposing flag is True only for an explicit Dispose call, so the component container is
    ''' released only on that path; components can be Nothing when no designer component needed a
    ''' container, hence the check.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running the base Dispose in Finally ensures the form's own resources are released
            ' even if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets code in the same assembly reach each control and lets methods bind
    ''' its events with Handles; the field type fixes which members and events are available without
    ''' casting.
    ''' </summary>
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Grabar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    Friend WithEvents lblIns As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDesGpo As System.Windows.Forms.TextBox
    Friend WithEvents txtGpo As System.Windows.Forms.TextBox
    Friend WithEvents grdGpo As System.Windows.Forms.DataGrid
    Friend WithEvents lblCdx As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents grdIns As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOrd As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbIva As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTot As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDsc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPre As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCant As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtIns As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNoAgr As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoBorrar As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblDsc As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dtpFecHoy As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    ''' <summary>
    ''' These text fields use the ControlTextBoxString.clase_TextBoxString type rather than a plain
    ''' TextBox, so code reaching them gets that type's members directly.
    ''' </summary>
    Friend WithEvents txtCotPor As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtForPag As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpFecCad As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCorEle As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtTel As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtCont As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtCli As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents lblPorDsc As System.Windows.Forms.Label
    Friend WithEvents lblIva2 As System.Windows.Forms.Label
    Friend WithEvents lblIva1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblSubTot As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' The column fields are typed as RenroRix.DataGridTextBoxColumnNoActiveCell, so code that
    ''' refers to these columns gets that type's members rather than only those of a base grid
    ''' column.
    ''' </summary>
    Friend WithEvents Insumo As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Descrip As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Precio As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Grupo As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Descripc As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DataGridTableStyle3 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Ins2 As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc2 As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cant2 As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PrecLis As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PorDsc As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Total2 As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PorIva As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Grupo2 As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Orden As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblHwd As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPro As System.Windows.Forms.TextBox
    Friend WithEvents Hwd As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents grdCnf As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle4 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DataGridTextBoxColumn2 As RenroRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtObs As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtDscGrl As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbZona As System.Windows.Forms.ComboBox
    Friend WithEvents txtRef As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtDes As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents cmbSel As System.Windows.Forms.ComboBox
    Friend WithEvents btnDsc As System.Windows.Forms.Button
#End Region
#Region "Declara Variables"
    ''' <summary>
    ''' Five separate connections are created here but none is opened or given a connection string,
    ''' so each needs its ConnectionString set before Open; keeping them separate lets a reader stay
    ''' open on one while another runs commands.
    ''' </summary>
    Dim cnnBDPol As New SqlConnection
    Dim cnnBDSum As New SqlConnection
    Dim cnnBDFol2 As New SqlConnection
    Dim cnnBDFolio As New SqlConnection
    Dim cnnBDSeg As New SqlConnection
    ''' <summary>
    ''' Commands and SQL text fields are paired by suffix; a command created with New has no
    ''' connection or text until code assigns them.
    ''' </summary>
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    Dim cmdFolio As New SqlCommand
    Dim strFolio As String
    Dim dapFol2 As New SqlDataAdapter
    Dim dasFol2 As New System.Data.DataSet
    Dim cmdFol2 As New SqlCommand
    Dim strFol2 As String
    Dim davFol2 As New DataView
    Dim datFol2 As New DataTable
    ''' <summary>
    ''' Each suffix group follows the same layout; the SqlDataReader fields are declared without
    ''' New, so they stay Nothing until an ExecuteReader result is assigned, and an open reader
    ''' blocks other commands on its connection until it is closed.
    ''' </summary>
    Dim dapIva As New SqlDataAdapter
    Dim cmdIva As New SqlCommand
    Dim darIva As SqlDataReader
    Dim dasIva As New System.Data.DataSet
    Dim strIva As String
    Dim davIva As New DataView
    Dim datIva As New DataTable
    Dim dapIns As New SqlDataAdapter
    Dim cmdIns As New SqlCommand
    Dim darIns As SqlDataReader
    Dim dasIns As New System.Data.DataSet
    Dim strIns As String
    Dim davIns As New DataView
    Dim datIns As New DataTable
    Dim dapCdx As New SqlDataAdapter
    Dim cmdCdx As New SqlCommand
    Dim darCdx As SqlDataReader
    Dim dasCdx As New System.Data.DataSet
    Dim strCdx As String
    Dim davCdx As New DataView
    Dim datCdx As New DataTable
    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New System.Data.DataSet
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable
    Dim dapPro As New SqlDataAdapter
    Dim cmdPro As New SqlCommand
    Dim darPro As SqlDataReader
    Dim dasPro As New System.Data.DataSet
    Dim strPro As String
    Dim davPro As New DataView
    Dim datPro As New DataTable
    Dim dapCnf As New SqlDataAdapter
    Dim cmdCnf As New SqlCommand
    Dim darCnf As SqlDataReader
    Dim dasCnf As New System.Data.DataSet
    Dim strCnf As String
    Dim davCnf As New DataView
    Dim datCnf As New DataTable
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    ''' <summary>
    ''' Integer fields start at 0 when the form is created and keep whatever value the last method
    ''' left, so a method that uses one as a counter or index must reset it first.
    ''' </summary>
    Dim intI As Integer
    Dim intCan As Integer
    Dim intOrd As Integer
    Dim intGpo As Integer
    Dim intTabIva As Integer
    Dim intFol As Integer
    Dim intHwd As Integer
    Dim intFolAnt As Integer
    Dim intJ As Integer
    Dim intTip As Integer
    Dim intGpoX As Integer
    ''' <summary>
    ''' Boolean flags start False per form instance and are shared across methods, so their meaning
    ''' depends on which method last set them.
    ''' </summary>
    Dim bolExisteIns As Boolean
    Dim bolDatGrl As Boolean
    Dim bolGrd As Boolean
    Dim bolGpo As Boolean
    ''' <summary>
    ''' String fields without an initializer start as Nothing, not as a string value, until code
    ''' assigns them.
    ''' </summary>
    Dim strCveIns As String
    Dim strDes As String
    Dim strDesGpo As String
    Dim strFechag As String
    Dim strFechaCadg As String
    Dim strCli As String
    Dim strCont As String
    Dim strEma As String
    Dim strTel As String
    Dim strForPag As String
    Dim strFolTxt As String
    Dim strCvepro As String
    Dim strInsInst As String
    Dim strInsInst2 As String
    Dim strVec As String
    Dim strObs As String
    Dim strRef As String
    Dim strPath As String
    Dim strFiltro As String
    Dim strFilTip As String
    ''' <summary>
    ''' The text is a T-SQL EXEC of the stored procedure dbo.FolioCot2, so it is meant to run as a
    ''' plain text command rather than with CommandType.StoredProcedure.
    ''' </summary>
    Dim strIncFolio As String = "EXEC dbo.FolioCot2"
    Dim davCdx2 As New DataView
    Dim datTabla As New DataTable
    Dim datTabla2 As New DataTable
    Dim datTabla3 As New DataTable
    ''' <summary>
    ''' In VB.NET a shared As clause applies to every name in the list, so strMon, strPF2 and
    ''' strEdoCta are all String; the same holds for strPF and strFactura.
    ''' </summary>
    Dim strMon, strPF2, strEdoCta As String
    Dim strPF, strFactura As String
    ''' <summary>
    ''' These folder fragments begin with a backslash, so they are meant to be appended after a
    ''' drive or base path rather than used alone.
    ''' </summary>
    Dim strDirSie As String = "\Sistemas NORTEC"
    Dim strDirCxc As String = "\Cuentas Por Cobrar\Reps"
    Dim strDirFac As String = "\Facturación\Reps"
    Dim strSft As String
    ''' <summary>
    ''' Mid(CurDir, 1, 2) keeps the first two characters of the current directory, so a current
    ''' directory of C:\Work gives C:\NortecDocs; the value is computed once when the form is
    ''' created, so later changes of the current directory do not affect it.
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir, 1, 2) & "\NortecDocs"
    ''' <summary>
    ''' Starts True for each new form instance, unlike the other boolean fields, which start False.
    ''' </summary>
    Dim bLoad As Boolean = True
    ''' <summary>
    ''' Declared As Object, which under Option Strict Off accepts any value and allows late-bound
    ''' member access without a cast.
    ''' </summary>
    Dim Respuesta As Object
#End Region

End Class
