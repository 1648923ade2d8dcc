' Builds the main menu form in one constructor. It creates every helper object, child form, SQL
' connection, command, adapter, dataset and view the form's other code uses, and sets fixed keys,
' folder names and limits. All of these are assigned before InitializeComponent runs, so the
' designer-built controls and any handlers they fire find the fields already set. Paths based on
' the current drive are fixed once, at construction. Dispose releases only the designer's
' components container before handing off to the base form.
Imports System.Diagnostics
Imports System.Security
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: every field is assigned first and InitializeComponent comes last, so
    ''' designer code never reaches a field that is still Nothing; moving InitializeComponent to the
    ''' top would break that.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Child forms and helper classes are only instantiated here, not shown or run.
        frmMsgConecSql = New frmVen_MsgConecSql()
        claExhibeLogo = New claseExhibeLogo()
        claLicMacAdr = New claseMacAdr()
        claLicMacAdrVista = New claseMacAdrVista()
        claLeerSSkey = New claseLeerSSkey()
        frmSplash = New frmVen_Splash()
        frmAcceso = New frmPol_Acceso()
        frmfin = New frmVen_Fin()
        frmAnoOperacion = New frmVen_AnoOperacion()
        frmAcercaDe = New frmVen_AcercaDe()
        claValFormatoFecha = New claseValidarFormatoFecha()
        claLicsServidor = New claseLicsServidor()
        InstalaLicencia = New claseInstalaLicencia()
        ActualizaBDope = New dllActualizaBDOpe.claActBDOpe()
        ActualizaBDPol = New dllActualizaBDPol.claActBDPol()
        ActualizaSsDat = New dllActualizaSsDat.claActSsDat()
        ActualizaSskey = New dllActualizaSsKey.claActSsKey()
        InstServSierra = New dllInstServSierra.claInstServSierra()
        claVersionAut = New claseVersionAutorizada()
        ' Each connection is built without a connection string, so none can be opened until other
        ' code sets one, and no database is touched while the form is constructed.
        cnnBDOpe = New System.Data.SqlClient.SqlConnection()
        cnnBDAut = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeCiu = New System.Data.SqlClient.SqlConnection()
        cnnBDOpePrm = New System.Data.SqlClient.SqlConnection()
        cnnBDPol = New System.Data.SqlClient.SqlConnection()
        cnnBDCxc = New System.Data.SqlClient.SqlConnection()
        cnnBDCnt = New System.Data.SqlClient.SqlConnection()
        cnnBDOpeCdx = New System.Data.SqlClient.SqlConnection()
        cnnBDFol2 = New System.Data.SqlClient.SqlConnection()
        cnnBDSum = New System.Data.SqlClient.SqlConnection()
        ' Commands, adapters, datasets, tables and views start empty. Nothing here links a command
        ' to a connection, an adapter to a command or a view to a table, so that must be done
        ' before any of them is used.
        cmdSum = New System.Data.SqlClient.SqlCommand()
        dapFol2 = New System.Data.SqlClient.SqlDataAdapter()
        dasFol2 = New System.Data.DataSet()
        cmdFol2 = New System.Data.SqlClient.SqlCommand()
        davFol2 = New System.Data.DataView()
        datFol2 = New System.Data.DataTable()
        dapLic = New System.Data.SqlClient.SqlDataAdapter()
        cmdLic = New System.Data.SqlClient.SqlCommand()
        dapCiudades = New System.Data.SqlClient.SqlDataAdapter()
        dasCiudades = New System.Data.DataSet()
        cmdCiudades = New System.Data.SqlClient.SqlCommand()
        dapVersion = New System.Data.SqlClient.SqlDataAdapter()
        dasVersion = New System.Data.DataSet()
        cmdVersion = New System.Data.SqlClient.SqlCommand()
        dapOpe = New System.Data.SqlClient.SqlDataAdapter()
        dasOpe = New System.Data.DataSet()
        cmdOpe = New System.Data.SqlClient.SqlCommand()
        davOpe = New System.Data.DataView()
        dapCnt = New System.Data.SqlClient.SqlDataAdapter()
        cmdCnt = New System.Data.SqlClient.SqlCommand()
        dapCxc = New System.Data.SqlClient.SqlDataAdapter()
        dasCxc = New System.Data.DataSet()
        cmdCxc = New System.Data.SqlClient.SqlCommand()
        davCxc = New System.Data.DataView()
        dapCdx = New System.Data.SqlClient.SqlDataAdapter()
        dasCdx = New System.Data.DataSet()
        cmdCdx = New System.Data.SqlClient.SqlCommand()
        davCdx = New System.Data.DataView()
        datCdx = New System.Data.DataTable()
        dapRec = New System.Data.SqlClient.SqlDataAdapter()
        dasRec = New System.Data.DataSet()
        cmdRec = New System.Data.SqlClient.SqlCommand()
        davRec = New System.Data.DataView()
        datRec = New System.Data.DataTable()
        dapBas = New System.Data.SqlClient.SqlDataAdapter()
        dasBas = New System.Data.DataSet()
        cmdBas = New System.Data.SqlClient.SqlCommand()
        davBas = New System.Data.DataView()
        datBas = New System.Data.DataTable()
        dapIns = New System.Data.SqlClient.SqlDataAdapter()
        dasIns = New System.Data.DataSet()
        cmdIns = New System.Data.SqlClient.SqlCommand()
        davIns = New System.Data.DataView()
        datIns = New System.Data.DataTable()
        dapPlu = New System.Data.SqlClient.SqlDataAdapter()
        dasPlu = New System.Data.DataSet()
        cmdPlu = New System.Data.SqlClient.SqlCommand()
        davPlu = New System.Data.DataView()
        datPlu = New System.Data.DataTable()
        dapParametros = New System.Data.SqlClient.SqlDataAdapter()
        dasParametros = New System.Data.DataSet()
        cmdParametros = New System.Data.SqlClient.SqlCommand()
        dapPrm = New System.Data.SqlClient.SqlDataAdapter()
        dasPrm = New System.Data.DataSet()
        cmdPrm = New System.Data.SqlClient.SqlCommand()
        strPrmReg = "0001"
        dapOpciones = New System.Data.SqlClient.SqlDataAdapter()
        dasOpciones = New System.Data.DataSet()
        cnnBDSEG = New System.Data.SqlClient.SqlConnection()
        dapAnos = New System.Data.SqlClient.SqlDataAdapter()
        dasAnos = New System.Data.DataSet()
        cmdAnos = New System.Data.SqlClient.SqlCommand()
        cmdDatos = New System.Data.SqlClient.SqlCommand()
        intIr = 1
        intJr = 1
        intSegundos = 30
        intMaxOpc = 24
        ' A VB array bound is the upper index, so this makes 25 slots, indices 0 through 24, all
        ' Nothing at first, which matches intMaxOpc = 24 as the highest valid index.
        ctrlMenu = New System.Windows.Forms.MenuItem(24) {}
        strClave = "0001"
        strClaveCnt = "0001"
        intAA = 25
        ' The Process object is only created; no process is started during construction, and the
        ' same holds for proProc below.
        proLoc = New System.Diagnostics.Process()
        ' This path uses forward slashes, unlike the backslash-led local folder names set below.
        strPathFs = "/SierraDocumentacion/Pdf/Manuales/"
        strDirSie = "\Sistemas SIERRA"
        RegSvr = New Module1.RegistroServidor()
        strPathPos = "\Pos"
        strPathTrfOpe = "\TrfOpe"
        strPathBdriveZBack = "\BDrive\ZBack"
        strPathBdriveZBack2 = "\BDrive\ZBack2"
        strClaveInt = "01"
        proProc = New System.Diagnostics.Process()
        ' By the same bound rule this gives 9 empty string slots, indices 0 to 8.
        strSupT = New String(8) {}
        ' Mid is 1-based, so Mid(CurDir(), 1, 2) keeps the drive letter and colon of the working
        ' directory. With CurDir() = "D:\Apps\Ventas" the result is "D:\Pos". The value is
        ' captured once, and a later change of the current directory does not update it.
        strPathOrder = Mid(CurDir(), 1, 2) & "\Pos"
        strAscb = "Asc-b"
        strOrder1 = "order1.que"
        strRegTem = New Module1.RegistroTem()
        strTip2 = "Tip.Dat"
        strTipDat = "00"
        ' The same drive rule applies here, giving "D:\SierraDocs" for the example above.
        strPathDocs = Mid(CurDir(), 1, 2) & "\SierraDocs"
        strManualSis = "Man_Ventas.pdf"
        strPathManOtr = "/SierraDocumentacion/Sierra/Manuales/Software/Otros/"
        strDirUti = "\Utilerias Sierra\Utilerias de Base de Datos SQL\"
        claLic = New claseLicenciamiento()
        claLeerLicmacAdr = New claseLeerLicMacAdr()
        claValUtiKeyDoc = New claseValidaUtiKeyDoc()
        FuncCls = New EncDecMD5()
        strNomSvr = "(local)"
        strSis = "38"
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Standard form dispose pattern. The components container is released only when disposing is
    ''' True, that is, on an explicit Dispose and not during finalization. The base call runs in
    ''' both cases, so the form's own resources are still released.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " CODIGO GENERADO POR EL DISEÑADOR DE WINDOWS FORMS "

#End Region
    
End Class
