' Declares the controls and the form-level state of the cmnuCli2 Windows Form: toolbar buttons,
' labels, text boxes, group boxes, picture boxes, context menus and a date picker, then SQL Server
' connections and, for each data prefix, a matching set of data adapter, command, data reader,
' DataSet, query string and often DataView and DataTable. Every field lives at class level, so all
' methods of this partial class share them, and a value one handler leaves in a field is still
' there when the next handler runs. Numeric and Boolean fields start at zero and False, Date
' fields at Date.MinValue, and String, array and object fields start as Nothing until assigned.
' The Imports of System.Convert and System.IO.Path let their shared methods be called without
' qualification, and the ToolBarButton alias names the Windows Forms toolbar button type directly.
Imports System
Imports System.IO
Imports System.Timers
Imports System.Diagnostics
Imports System.Management
Imports Microsoft.VisualBasic
Imports System.Convert
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports System.IO.Path
Imports System.Media
Imports ToolBarButton = System.Windows.Forms.ToolBarButton
Imports System.Security.Cryptography

Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
        'Requerido por el Diseñador de Windows Forms
        Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets code in the same assembly reach the control and lets methods bind to
    ''' its events with Handles, and assigning a new instance to the field moves those bindings from
    ''' the old object to the new one.
    ''' </summary>
    Friend WithEvents ModVta As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' An ErrorProvider shows an icon beside any control given a message through SetError, and the
    ''' icon stays until that control's message is cleared.
    ''' </summary>
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Grabar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' One ToolTip component serves many controls, each given its own text through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' ToolBarButton has no click event of its own; this ToolBar raises one ButtonClick event for
    ''' all its buttons and passes the pressed button in the event's Button argument, so the button
    ''' fields above are the references such a handler can compare against.
    ''' </summary>
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Toolbar buttons pick their icons by ImageIndex into this list, so inserting or reordering
    ''' images changes which icon each button shows.
    ''' </summary>
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A ContextMenu appears only on controls whose ContextMenu property is set to it, and each of
    ''' its MenuItem entries raises its own Click event.
    ''' </summary>
    Friend WithEvents cmnuAse As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConAse As System.Windows.Forms.MenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblNomCom As System.Windows.Forms.Label
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text returns an empty string rather than Nothing when blank, and converting that
    ''' blank text with ToInt32 or ToDecimal raises a FormatException, so numeric input needs
    ''' checking before conversion.
    ''' </summary>
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents lblNomZon As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtFol As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The picker's Value is a full Date that can carry a time of day, so comparing it with stored
    ''' dates may need its Date part.
    ''' </summary>
    Friend WithEvents dtpFec As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPos As System.Windows.Forms.TextBox
    Friend WithEvents lblDep As System.Windows.Forms.Label
    Friend WithEvents lblNcAse As System.Windows.Forms.Label
    Friend WithEvents lblAse As System.Windows.Forms.Label
    Friend WithEvents lblZon As System.Windows.Forms.Label
    Friend WithEvents lblNomDep As System.Windows.Forms.Label
    Friend WithEvents txtAse As System.Windows.Forms.TextBox
    Friend WithEvents cmnuSer As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConSer As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuTip As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConTipHojSer As System.Windows.Forms.MenuItem
    Friend WithEvents txtDes As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents lblZona As System.Windows.Forms.Label
    Friend WithEvents lblNomZona As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblGpo As System.Windows.Forms.Label
    Friend WithEvents lblNomGpo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblReg1 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ModPag As System.Windows.Forms.ToolBarButton
    Friend WithEvents ModIns As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblNomCiu As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblCiu As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDesIns As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its Text is plain String input like the other text boxes; a value entered here stays text
    ''' until converted.
    ''' </summary>
    Friend WithEvents txtUni As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
#End Region

#Region " Declaración de Variables "
        ''' <summary>
        ''' Dim at class level declares a Private field, the same as the explicit Private fields
        ''' further down.
        ''' </summary>
        Dim claExhibeLogo As claseExhibeLogo
        ''' <summary>
        ''' Stays Nothing until an instance is created, and any call through it before then raises a
        ''' NullReferenceException.
        ''' </summary>
        Dim frmImp As frmVen_ImpReportes
        ''' <summary>
        ''' Each field holds its own SqlConnection; unless MultipleActiveResultSets is enabled in
        ''' the connection string, a connection allows one open SqlDataReader, and any other command
        ''' on that connection fails until the reader is closed.
        ''' </summary>
        Dim cnnBDOpe As SqlClient.SqlConnection
        Dim cnnBDPrm As SqlClient.SqlConnection
        Dim cnnBDOpeCdx As SqlClient.SqlConnection
        Dim cnnBDCntFolio As SqlClient.SqlConnection
        Dim cnnBDFol2 As SqlClient.SqlConnection
        Dim cnnBDIns As SqlClient.SqlConnection
        Dim cnnBDCdx As SqlClient.SqlConnection
        Dim cnnBDAgr As SqlClient.SqlConnection
        Dim cnnBDOpeGpo As SqlClient.SqlConnection
        Dim cnnBDOpeZon As SqlClient.SqlConnection
        Dim cnnBDOpeCiu As SqlClient.SqlConnection
        ''' <summary>
        ''' Calling Open on a connection that is already open raises an InvalidOperationException,
        ''' and with pooling Close returns the connection to the pool.
        ''' </summary>
        Dim cnnBDOpeCli As SqlClient.SqlConnection
        Dim cnnBDOpeIns As SqlClient.SqlConnection
        Dim cnnBDPol As SqlClient.SqlConnection
        Dim cnnBDPolDes As SqlClient.SqlConnection
        Dim cnnBDPolAse As SqlClient.SqlConnection
        Dim cnnBDPolTip As SqlClient.SqlConnection
        Dim cnnBDPolHoj As SqlClient.SqlConnection
        Dim cnnBDPolSer As SqlClient.SqlConnection
        Dim cnnBDPolPol As SqlClient.SqlConnection
        Dim cnnBDFolio As SqlClient.SqlConnection
        Dim cnnBDPolVta As SqlClient.SqlConnection
        Dim cnnBDSum As SqlClient.SqlConnection
        ''' <summary>
        ''' When Fill is called on a closed connection, the adapter opens it and closes it again
        ''' afterwards; when the connection is already open, Fill leaves it open.
        ''' </summary>
        Dim dapPrm As SqlClient.SqlDataAdapter
        Dim cmdPrm As SqlClient.SqlCommand
        ''' <summary>
        ''' A data reader is forward-only: Read returns False when no row is left, including on an
        ''' empty result, and the fields of the current row can be read only after Read returns
        ''' True.
        ''' </summary>
        Dim darPrm As SqlClient.SqlDataReader
        ''' <summary>
        ''' Filling the same DataSet table again appends rows to those already there unless the
        ''' table is cleared first, so a repeated load can double the rows.
        ''' </summary>
        Dim dasPrm As DataSet
        ''' <summary>
        ''' Holds command text handed to the matching command or adapter; being a shared field, it
        ''' keeps its last text until reassigned.
        ''' </summary>
        Dim strPrm As String
        Dim dapTip As SqlClient.SqlDataAdapter
        Dim cmdTip As SqlClient.SqlCommand
        Dim darTip As SqlClient.SqlDataReader
        Dim dasTip As DataSet
        Dim strTip As String
        Dim dapCiu As SqlClient.SqlDataAdapter
        Dim cmdCiu As SqlClient.SqlCommand
        Dim darCiu As SqlClient.SqlDataReader
        Dim dasCiu As DataSet
        Dim strCiu As String
        Dim dapFol2 As SqlClient.SqlDataAdapter
        Dim dasFol2 As DataSet
        Dim cmdFol2 As SqlClient.SqlCommand
        Dim strFol2 As String
        ''' <summary>
        ''' A DataView is a live view over its DataTable: RowFilter and Sort copy no rows, and
        ''' changes to the table show through the view at once.
        ''' </summary>
        Dim davFol2 As DataView
        Dim datFol2 As DataTable
        Dim dapCli As SqlClient.SqlDataAdapter
        Dim cmdCli As SqlClient.SqlCommand
        Dim darCli As SqlClient.SqlDataReader
        Dim dasCli As DataSet
        Dim strCli As String
        Dim davCli As DataView
        Dim datCli As DataTable
        Dim dapVta As SqlClient.SqlDataAdapter
        Dim cmdVta As SqlClient.SqlCommand
        Dim darVta As SqlClient.SqlDataReader
        Dim dasVta As DataSet
        Dim strVta As String
        Dim davVta As DataView
        Dim datVta As DataTable
        Dim dapCompras As SqlClient.SqlDataAdapter
        Dim cmdCompras As SqlClient.SqlCommand
        Dim darCompras As SqlClient.SqlDataReader
        Dim dasCompras As DataSet
        Dim strCompras As String
        Dim dapIns As SqlClient.SqlDataAdapter
        Dim cmdIns As SqlClient.SqlCommand
        Dim darIns As SqlClient.SqlDataReader
        Dim dasIns As DataSet
        Dim strIns As String
        Dim davIns As DataView
        Dim datIns As DataTable
        Dim dapAgr As SqlClient.SqlDataAdapter
        Dim cmdAgr As SqlClient.SqlCommand
        Dim darAgr As SqlClient.SqlDataReader
        Dim dasAgr As DataSet
        Dim strAgr As String
        Dim davAgr As DataView
        Dim datAgr As DataTable
        ''' <summary>
        ''' These Private fields have the same scope as the Dim fields around them and follow the
        ''' same adapter, command, reader, DataSet, text, view and table layout.
        ''' </summary>
        Private dapCdx As SqlClient.SqlDataAdapter
        Private cmdCdx As SqlClient.SqlCommand
        Private darCdx As SqlClient.SqlDataReader
        Private dasCdx As DataSet
        Private strCdx As String
        Private davCdx As DataView
        Private datCdx As DataTable
        Private dapSis As SqlClient.SqlDataAdapter
        Private dasSis As DataSet
        Private cmdSis As SqlClient.SqlCommand
        Private strSis As String
        Private davSis As DataView
        Private datSis As DataTable
        ''' <summary>
        ''' ExecuteScalar on such a command returns Nothing when the query yields no rows and
        ''' DBNull.Value when the first column is NULL, so converting the result into intFolio needs
        ''' both cases checked; intFolio itself starts at 0.
        ''' </summary>
        Dim cmdFolio As SqlClient.SqlCommand
        Dim dapFolio As SqlClient.SqlDataAdapter
        Dim darFolio As SqlClient.SqlDataReader
        Dim strFolio As String
        Dim intFolio As Integer
        Dim dapHoj As SqlClient.SqlDataAdapter
        Dim cmdHoj As SqlClient.SqlCommand
        Dim darHoj As SqlClient.SqlDataReader
        Dim dasHoj As DataSet
        Dim strHoj As String
        Dim dapAse As SqlClient.SqlDataAdapter
        Dim cmdAse As SqlClient.SqlCommand
        Dim darAse As SqlClient.SqlDataReader
        Dim dasAse As DataSet
        Dim strAse As String
        Dim cmdIva As SqlClient.SqlCommand
        Dim darIva As SqlClient.SqlDataReader
        Dim dasIva As DataSet
        Dim dapIva As SqlClient.SqlDataAdapter
        Dim davIva As DataView
        Dim datIva As DataTable
        Dim strIva As String
        Dim dapZon As SqlClient.SqlDataAdapter
        Dim cmdZon As SqlClient.SqlCommand
        Dim darZon As SqlClient.SqlDataReader
        Dim dasZon As DataSet
        Dim strZon As String
        Dim dapGpo As SqlClient.SqlDataAdapter
        Dim cmdGpo As SqlClient.SqlCommand
        Dim darGpo As SqlClient.SqlDataReader
        Dim dasGpo As DataSet
        Dim strGpo As String
        Dim dapSer As SqlClient.SqlDataAdapter
        Dim cmdSer As SqlClient.SqlCommand
        Dim darSer As SqlClient.SqlDataReader
        Dim dasSer As DataSet
        Dim strSer As String
        Dim dapDes As SqlClient.SqlDataAdapter
        Dim cmdDes As SqlClient.SqlCommand
        Dim darDes As SqlClient.SqlDataReader
        Dim dasDes As DataSet
        Dim strDes As String
        Dim dapPol As SqlClient.SqlDataAdapter
        Dim cmdPol As SqlClient.SqlCommand
        Dim darPol As SqlClient.SqlDataReader
        Dim dasPol As DataSet
        Dim strPol As String
        Dim cmdSum As SqlClient.SqlCommand
        Dim strSum As String
        Dim strDatos As String
        Dim cmdDatos As SqlClient.SqlCommand
        ''' <summary>
        ''' Each consult-form field stays Nothing until created; a form shown with Show and then
        ''' closed is disposed and needs a new instance, while a form shown with ShowDialog is only
        ''' hidden and can be shown again.
        ''' </summary>
        Dim frmConCli As frmVen_ConsultarClientes
        Dim frmConAse As frmVen_ConsultarAsesores
        Dim frmConIns As frmVen_ConsultarInsumos
        Dim frmConAgr As frmVen_ConAgr
        ''' <summary>
        ''' ShowDialog returns DialogResult.OK when a file is chosen, and OpenFile then returns a
        ''' Stream that stays open until it is closed or disposed.
        ''' </summary>
        Dim opfExplorador As OpenFileDialog
        Dim stmRuta As System.IO.Stream
        ''' <summary>
        ''' Process.Start can return Nothing when no new process is started, so members of this
        ''' field need a check before use.
        ''' </summary>
        Dim proProc As Diagnostics.Process
        ''' <summary>
        ''' These rows point into tables held elsewhere; clearing or refilling their table detaches
        ''' them, and reading their values afterwards fails.
        ''' </summary>
        Private dr1 As DataRow
        Private dr2 As DataRow
        Private dr3 As DataRow
        Dim dr4 As DataRow
        ''' <summary>
        ''' The flags start False and, being shared, keep a True value until code resets it, so a
        ''' check in one handler can see a result left by an earlier handler.
        ''' </summary>
        Dim bolExisteAse As Boolean
        Dim bolExisteDep As Boolean
        Dim bolExisteZon As Boolean
        Dim bolExisteGpo As Boolean
        Dim bolExisteDes As Boolean
        Dim bolExisteHoj As Boolean
        Dim bolExisteTip As Boolean
        Dim bolExisteCli As Boolean
        Dim bolExisteCli2 As Boolean
        Dim bolExisteSer As Boolean
        Dim bolExistePol As Boolean
        Dim bolExisteIva As Boolean
        Dim bolExisteIns As Boolean
        Dim bolNvoIns As Boolean
        Dim bolNvoCdx As Boolean
        Dim bolExisteCdx As Boolean
        ''' <summary>
        ''' Decimal keeps base-ten amounts exact, so 0.1 plus 0.2 gives 0.3 with no binary rounding;
        ''' all these fields start at 0, and dividing a Decimal by a zero divisor raises a
        ''' DivideByZeroException.
        ''' </summary>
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
        Dim intMensaje As Integer
        Dim intMov As Integer
        Dim intDoc As Integer
        Dim bolError As Boolean
        Dim bolBan As Boolean
        Dim strTemporal As String
        ''' <summary>
        ''' Declared without bounds, the array is Nothing until ReDim or an assignment such as the
        ''' result of Split gives it elements, and indexing it before then raises a
        ''' NullReferenceException.
        ''' </summary>
        Dim MsgErr() As String
        Dim intI As Integer
        Dim intJ As Integer
        Dim intCRI As Integer
        Dim intNumSis As Integer
        Dim strClaveIns As String
        Dim strClaveFol As String
        Dim decCan As Decimal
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
        Dim strIncFolio As String
        Dim intSsl As Integer
        Dim bolSsl As Boolean
        Dim bolInter As Boolean
        Dim bolExisteFol As Boolean
        Dim strDirMai As String
        Dim strPf As String
        Dim decUni As Decimal
        Dim decVta As Decimal
        Dim decDsc As Decimal
        Dim decTot As Decimal
        Dim decPant As Decimal
        Dim decPint As Decimal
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
        Dim decInt As Decimal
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
        Dim decSub As Decimal
        Dim decSur As Decimal
        Dim decImpMn As Decimal
        Dim decIva As Decimal
        Dim decIvaPre As Decimal
        Dim decTem As Decimal
        ''' <summary>
        ''' Visual Basic checks integer arithmetic for overflow by default, so a result beyond the
        ''' Integer range raises an OverflowException instead of wrapping.
        ''' </summary>
        Dim intMes As Integer
        Dim intReg As Integer
        Dim intDocs As Integer
        Dim intCan As Integer
        ''' <summary>
        ''' Both Date fields start at Date.MinValue, not at the current date, until assigned.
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
        Dim strAutDoc As String
        ''' <summary>
        ''' Starts False with the form, as a Boolean field.
        ''' </summary>
        Dim bLoad As Boolean  'para controlar el Load del formulario
        ''' <summary>
        ''' Like the other String fields, these start as Nothing: concatenation with the &amp;
        ''' operator treats Nothing as empty text, but calling a member such as Length or Trim on it
        ''' raises a NullReferenceException.
        ''' </summary>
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
        Dim strFechaEntG As String
        Dim strDesLey As String
        Dim strdesEsp As String
        Dim strHorEnt As String
        ''' <summary>
        ''' Like the Decimal fields above, these start at 0 and keep whatever value the last code
        ''' left in them.
        ''' </summary>
        Dim decSum As Decimal
        Dim decPre As Decimal
        ''' <summary>
        ''' Stays Nothing until an instance is assigned, and any call through it before then raises
        ''' a NullReferenceException.
        ''' </summary>
        Private claRegSeg As claseRegistraSeguridad
#End Region


End Class
