' Declares the shared state of a Windows Forms form: its designer-managed controls, one group of
' ADO.NET objects for each data area, and form-wide working variables. The constructor runs
' InitializeComponent, and Dispose releases the components container only when disposing is True,
' then always calls the base Form's Dispose. Every field belongs to the instance, so every method
' of the class reads and overwrites the same connections, commands, tables and totals. A value
' left by one call is still there for the next.
#Region " Imports "

Imports System
Imports System.IO.Directory
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Windows.Forms.Form

#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVen_Cotizar2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' MyBase.New builds the underlying Form first. Any setup that touches the controls belongs
    ''' after the InitializeComponent call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if components.Dispose throws.
        Try
            ' When disposing is False, this is the finalizer path, and managed components are not
            ' touched.
            If disposing Then
                ' components is Nothing when no component was added to it, and this check avoids a
                ' NullReferenceException.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            ' The Form's own handle and resources are released here on both paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Friend makes them reachable from
    ''' other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkNoBorrar As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoAgr As System.Windows.Forms.CheckBox
    Friend WithEvents lblHwd As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPro As System.Windows.Forms.TextBox
    Friend WithEvents grdCnf As System.Windows.Forms.DataGrid
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyle4 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DataGridTextBoxColumn2 As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbZona As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtDscGrl As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtObs As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtRef As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtDes As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AltaDeInsumosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtAge As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultaAgentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents cmbSel As System.Windows.Forms.ComboBox
    Friend WithEvents btnDsc As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtTca As System.Windows.Forms.TextBox
    Friend WithEvents chkMn As System.Windows.Forms.CheckBox
    Friend WithEvents lblPesos As System.Windows.Forms.Label
    Friend WithEvents chkTodoDsc As System.Windows.Forms.CheckBox

#End Region

#Region "Conexiones"

    ''' <summary>
    ''' Each connection is created at field initialisation with no connection string. One must be
    ''' assigned before Open, or Open throws InvalidOperationException.
    ''' </summary>
    Dim cnnBDPol As New SqlConnection
    Dim cnnBDSum As New SqlConnection
    Dim cnnBDFol2 As New SqlConnection
    Dim cnnBDFolio As New SqlConnection
    Dim cnnBDSeg As New SqlConnection

    Dim cmdSum As New SqlCommand
    Dim strSum As String

    Dim cmdFolio As New SqlCommand
    Dim strFolio As String

    ''' <summary>
    ''' This group has no SqlDataReader field, unlike the groups below.
    ''' </summary>
    Dim dapFol2 As New SqlDataAdapter
    Dim dasFol2 As New DataSet
    Dim cmdFol2 As New SqlCommand
    Dim strFol2 As String
    ''' <summary>
    ''' The DataView starts with no Table, so it must be given one before it can filter or bind. The
    ''' New DataTable is an empty table of its own, not one inside the DataSet, until it is
    ''' reassigned.
    ''' </summary>
    Dim davFol2 As New DataView
    Dim datFol2 As New DataTable

    ''' <summary>
    ''' Each group repeats the same set of fields: adapter, command, reader, DataSet, String,
    ''' DataView and DataTable. The reader is declared without New because a SqlDataReader only
    ''' comes from ExecuteReader. While one of these field readers stays open, its connection cannot
    ''' run another command unless multiple active result sets are enabled.
    ''' </summary>
    Dim dapIva As New SqlDataAdapter
    Dim cmdIva As New SqlCommand
    Dim darIva As SqlDataReader
    Dim dasIva As New DataSet
    Dim strIva As String
    Dim davIva As New DataView
    Dim datIva As New DataTable

    Dim dapIns As New SqlDataAdapter
    Dim cmdIns As New SqlCommand
    Dim darIns As SqlDataReader
    Dim dasIns As New DataSet
    Dim strIns As String
    Dim davIns As New DataView
    Dim datIns As New DataTable

    Dim dapSeg As New SqlDataAdapter
    Dim cmdSeg As New SqlCommand
    Dim darSeg As SqlDataReader
    Dim dasSeg As New DataSet
    Dim strSeg As String
    Dim davSeg As New DataView
    Dim datSeg As New DataTable

    Dim dapCdx As New SqlDataAdapter
    Dim cmdCdx As New SqlCommand
    Dim darCdx As SqlDataReader
    Dim dasCdx As New DataSet
    Dim strCdx As String
    Dim davCdx As New DataView
    Dim datCdx As New DataTable

    Dim dapGpo As New SqlDataAdapter
    Dim cmdGpo As New SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim davGpo As New DataView
    Dim datGpo As New DataTable

    Dim dapPro As New SqlDataAdapter
    Dim cmdPro As New SqlCommand
    Dim darPro As SqlDataReader
    Dim dasPro As New DataSet
    Dim strPro As String
    Dim davPro As New DataView
    Dim datPro As New DataTable

    Dim dapCnf As New SqlDataAdapter
    Dim cmdCnf As New SqlCommand
    Dim darCnf As SqlDataReader
    Dim dasCnf As New DataSet
    Dim strCnf As String
    Dim davCnf As New DataView
    Dim datCnf As New DataTable

#End Region

#Region "Variables Globales"

    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    ''' <summary>
    ''' Integers and Decimals start at 0, Booleans at False and Strings at Nothing. Because they are
    ''' fields, any running total keeps its value between uses and must be reset explicitly.
    ''' </summary>
    Dim intI, intCan, intOrd, intGpo, intTabIva As Integer
    Dim intFol, intHwd, intFolAnt, intJ As Integer
    Dim intTip, intGpoX As Integer
    Dim bolExisteIns, bolDatGrl As Boolean
    Dim bolGrd As Boolean
    Dim bolGpo As Boolean
    Dim bolExisteAge As Boolean
    Dim strCveIns, strDes, strDesGpo As String
    Dim strFechag, strFechaCadg, strCli, strCont, strEma As String
    Dim strTel, strForPag, strFolTxt As String
    Dim strCvePro As String
    ''' <summary>
    ''' Decimal keeps base-10 amounts exact, so 0.1 plus 0.2 gives exactly 0.3 with no binary
    ''' rounding.
    ''' </summary>
    Dim decPre, decTot, decDsc, decIva, decIva1, decIva2 As Decimal
    Dim decPorDsc, decSub, decSubTot, decTotTot As Decimal
    Dim decPorIva, decTotDsc, decSubSinDsc As Decimal
    Dim decSum, decInst, decTca, decPorInst As Decimal
    Dim strInsInst, strInsInst2 As String
    Dim strVec, strObs, strRef, strFiltro, strFilNom, strFilTip As String
    Dim strTca As String
    ''' <summary>
    ''' As literal T-SQL, this text calls the stored procedure dbo.FolioCot2 with no arguments when
    ''' run with the default CommandType.Text.
    ''' </summary>
    Dim strIncFolio As String = "EXEC dbo.FolioCot2"
    Dim strSft As String
    Dim strPath, strPF As String
    ''' <summary>
    ''' bLoad is the only Boolean field that starts as True.
    ''' </summary>
    Dim bLoad As Boolean = True
    ''' <summary>
    ''' Declared as Object, so it accepts a value of any type, and member access on it is checked
    ''' only at run time.
    ''' </summary>
    Dim Respuesta As Object

#End Region

End Class
