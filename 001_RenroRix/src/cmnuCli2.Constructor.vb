' Builds the form's working objects and default values, then releases its designer components when
' the form is disposed. The constructor first creates a logo helper, a report form and four lookup
' forms. It then creates a large set of unconfigured SQL Server connections, commands, data
' adapters, data sets, views and tables, plus a file dialog, a process object and a few starting
' strings and numbers. Only after all of that does it call InitializeComponent. Dispose pairs with
' the designer's component container and then always defers to the base Form.
Partial Public Class cmnuCli2
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Every field is assigned before InitializeComponent runs, so any code in it that refers to
    ''' these fields finds an object rather than Nothing. Moving InitializeComponent above this
    ''' block would undo that.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        claExhibeLogo = New claseExhibeLogo()
        frmImp = New frmVen_ImpReportes()
        ' Each connection is created with no connection string, so each one must be given a
        ' connection string before it can be opened.
        cnnBDOpe = New System.Data.SqlClient.SqlConnection()
        cnnBDPrm = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeCdx = New System.Data.SqlClient.SqlConnection()
        cnnBDCntFolio = New System.Data.SqlClient.SqlConnection()
        cnnBDFol2 = New System.Data.SqlClient.SqlConnection()
        cnnBDIns = New System.Data.SqlClient.SqlConnection()
        cnnBDCdx = New System.Data.SqlClient.SqlConnection()
        cnnBDAgr = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeGpo = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeZon = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeCiu = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeCli = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeIns = New System.Data.SqlClient.SqlConnection()
        cnnBDPol = New System.Data.SqlClient.SqlConnection()
        cnnBDPolDes = New System.Data.SqlClient.SqlConnection()
        cnnBDPolAse = New System.Data.SqlClient.SqlConnection()
        cnnBDPolTip = New System.Data.SqlClient.SqlConnection()
        cnnBDPolHoj = New System.Data.SqlClient.SqlConnection()
        cnnBDPolSer = New System.Data.SqlClient.SqlConnection()
        cnnBDPolPol = New System.Data.SqlClient.SqlConnection()
        cnnBDFolio = New System.Data.SqlClient.SqlConnection()
        cnnBDPolVta = New System.Data.SqlClient.SqlConnection()
        cnnBDSum = New System.Data.SqlClient.SqlConnection()
        ' Adapters, commands and data sets start empty. No command is attached to any adapter
        ' here, so a Fill on one would fail until its SelectCommand is set.
        dapPrm = New System.Data.SqlClient.SqlDataAdapter()
        cmdPrm = New System.Data.SqlClient.SqlCommand()
        dasPrm = New System.Data.DataSet()
        dapTip = New System.Data.SqlClient.SqlDataAdapter()
        cmdTip = New System.Data.SqlClient.SqlCommand()
        dasTip = New System.Data.DataSet()
        dapCiu = New System.Data.SqlClient.SqlDataAdapter()
        cmdCiu = New System.Data.SqlClient.SqlCommand()
        dasCiu = New System.Data.DataSet()
        dapFol2 = New System.Data.SqlClient.SqlDataAdapter()
        dasFol2 = New System.Data.DataSet()
        cmdFol2 = New System.Data.SqlClient.SqlCommand()
        ' The DataView and DataTable are separate new objects with no link to dasFol2. The view
        ' has no table until its Table property is set, and the same holds for the other view and
        ' table pairs below.
        davFol2 = New System.Data.DataView()
        datFol2 = New System.Data.DataTable()
        dapCli = New System.Data.SqlClient.SqlDataAdapter()
        cmdCli = New System.Data.SqlClient.SqlCommand()
        dasCli = New System.Data.DataSet()
        davCli = New System.Data.DataView()
        datCli = New System.Data.DataTable()
        dapVta = New System.Data.SqlClient.SqlDataAdapter()
        cmdVta = New System.Data.SqlClient.SqlCommand()
        dasVta = New System.Data.DataSet()
        davVta = New System.Data.DataView()
        datVta = New System.Data.DataTable()
        dapCompras = New System.Data.SqlClient.SqlDataAdapter()
        cmdCompras = New System.Data.SqlClient.SqlCommand()
        dasCompras = New System.Data.DataSet()
        dapIns = New System.Data.SqlClient.SqlDataAdapter()
        cmdIns = New System.Data.SqlClient.SqlCommand()
        dasIns = New System.Data.DataSet()
        davIns = New System.Data.DataView()
        datIns = New System.Data.DataTable()
        dapAgr = New System.Data.SqlClient.SqlDataAdapter()
        cmdAgr = New System.Data.SqlClient.SqlCommand()
        dasAgr = New System.Data.DataSet()
        davAgr = New System.Data.DataView()
        datAgr = New System.Data.DataTable()
        dapCdx = New System.Data.SqlClient.SqlDataAdapter()
        cmdCdx = New System.Data.SqlClient.SqlCommand()
        dasCdx = New System.Data.DataSet()
        davCdx = New System.Data.DataView()
        datCdx = New System.Data.DataTable()
        dapSis = New System.Data.SqlClient.SqlDataAdapter()
        dasSis = New System.Data.DataSet()
        cmdSis = New System.Data.SqlClient.SqlCommand()
        davSis = New System.Data.DataView()
        datSis = New System.Data.DataTable()
        ' cmdFolio and dapFolio get no data set of their own here, unlike most of the other
        ' groups.
        cmdFolio = New System.Data.SqlClient.SqlCommand()
        dapFolio = New System.Data.SqlClient.SqlDataAdapter()
        dapHoj = New System.Data.SqlClient.SqlDataAdapter()
        cmdHoj = New System.Data.SqlClient.SqlCommand()
        dasHoj = New System.Data.DataSet()
        dapAse = New System.Data.SqlClient.SqlDataAdapter()
        cmdAse = New System.Data.SqlClient.SqlCommand()
        dasAse = New System.Data.DataSet()
        cmdIva = New System.Data.SqlClient.SqlCommand()
        dasIva = New System.Data.DataSet()
        dapIva = New System.Data.SqlClient.SqlDataAdapter()
        davIva = New System.Data.DataView()
        datIva = New System.Data.DataTable()
        dapZon = New System.Data.SqlClient.SqlDataAdapter()
        cmdZon = New System.Data.SqlClient.SqlCommand()
        dasZon = New System.Data.DataSet()
        dapGpo = New System.Data.SqlClient.SqlDataAdapter()
        cmdGpo = New System.Data.SqlClient.SqlCommand()
        dasGpo = New System.Data.DataSet()
        dapSer = New System.Data.SqlClient.SqlDataAdapter()
        cmdSer = New System.Data.SqlClient.SqlCommand()
        dasSer = New System.Data.DataSet()
        dapDes = New System.Data.SqlClient.SqlDataAdapter()
        cmdDes = New System.Data.SqlClient.SqlCommand()
        dasDes = New System.Data.DataSet()
        dapPol = New System.Data.SqlClient.SqlDataAdapter()
        cmdPol = New System.Data.SqlClient.SqlCommand()
        dasPol = New System.Data.DataSet()
        cmdSum = New System.Data.SqlClient.SqlCommand()
        cmdDatos = New System.Data.SqlClient.SqlCommand()
        frmConCli = New frmVen_ConsultarClientes()
        frmConAse = New frmVen_ConsultarAsesores()
        frmConIns = New frmVen_ConsultarInsumos()
        frmConAgr = New frmVen_ConAgr()
        opfExplorador = New System.Windows.Forms.OpenFileDialog()
        proProc = New System.Diagnostics.Process()
        ' The bound 10 gives an eleven-element array, indexed 0 to 10, with every slot starting as
        ' Nothing.
        MsgErr = New String(10) {}
        strClaveIns = ""
        ' The folio key starts as four-digit, zero-padded text. Code that compares or increments
        ' it must keep it as text, since "0001" converted to a number becomes 1.
        strClaveFol = "0001"
        decCan = 0D
        ' The trailing space lets a value be appended directly to build the full statement. For
        ' example, appending "5" yields "EXEC dbo.FolioCnt 5".
        strIncFolio = "EXEC dbo.FolioCnt "
        ' The path starts and ends with a backslash. Appending a file name produces a full
        ' relative path, and prefixing a drive or folder without its own trailing separator still
        ' joins cleanly.
        strDirMai = "\Utilerias SIERRA\Utilerias de Base de Datos SQL\"
        bLoad = True
        claRegSeg = New claseRegistraSeguridad()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not during finalization, so managed
        ' components are released only in that case.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is True, so the Form's own cleanup is never
        ' skipped.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
