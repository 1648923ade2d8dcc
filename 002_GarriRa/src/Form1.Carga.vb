' Startup routine of the quotation form. It stops a second running copy unless a marker file
' exists, builds SQL Server connection strings for two databases, and closes the form if either
' connection test fails or the access dialog does not authorize. After login it fills the combos,
' dates and default texts, loads the grids, and takes the current group from the group grid. It
' then reads the parameters and shows the file version of the installed executable.
Option Strict Off
Option Explicit On

Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Data.SqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not File.Exists(strPathDocs + "\ejemplo.txt") Then
            ' Finding more than one process with this process's name means another copy is
            ' running. The check is skipped when ejemplo.txt exists in strPathDocs.
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", "Ventas", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        ' strPF must end up as the Program Files folder that holds GarriRa.Exe, which is read at
        ' the end of this method.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then ' 64 bit
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else ' 32 bit
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        modPswSql = "<PASSWORD>"
        ' When Local.dat exists in the Cotizaciones folder, the local SQL Express instance is
        ' used; otherwise the remote server is used. Both connection strings share server and
        ' credentials and turn pooling off.
        If File.Exists(strPathDocs + "\Cotizaciones\Local.dat") Then
            modSvrSql = "EquipoLocal\SqlExpress"
        Else
            modSvrSql = "servidor.example,1435"
        End If
        modstrBDSEG = "BDSeg"
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDSEG & ";POOLING=FALSE"

        modstrBDPol = "BDPol"
        modstrcnnBDPol = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDPol & ";POOLING=FALSE"

        ' A non-empty result from the test counts as a failure, so modAccesoAutorizado is set to
        ' False before closing.
        If PruebaConexion_BDSeg("", "", "") <> "" Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        If PruebaConexion_BDPol("", "", "") <> "" Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        modNombreEmpresa = "SISTEMAS EJEMPLO SA DE CV"


        With New frmPol_Acceso
            .ShowDialog()
        End With
        ' modPassword is read with CBool after the dialog closes, and a False value ends startup.
        If Not CBool(modPassword) Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        ' strPF is computed again in the same way before the version lookup at the end.
        strPF2 = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF2 = "AMD64" Then ' 64 bit
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else ' 32 bit
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        Cargar_ComboIva()

        ' Zones 001, 002, 005 and 006 select index 1; zones 003, 004, 007 and 008 select index 0.
        ' Any other value leaves cmbZona unchanged.
        Select Case mZon1
            Case "001", "002", "005", "006"
                cmbZona.SelectedIndex = 1
            Case "003", "004", "007", "008"
                cmbZona.SelectedIndex = 0
        End Select

        dtpFecHoy.Value = Today.Date
        dtpFecCad.Value = Today.Date.AddDays(15)


        txtForPag.Text = "50% de anticipo / 50% a la instalación"
        txtCotPor.Text = modNombreUsuarioAcceso
        txtCotPor.Enabled = False
        dtpFecHoy.Enabled = False
        cmbIva.SelectedIndex = 0

        Exhibe_Ins()
        Exhibe_Gpo()
        Exhibe_Cnf()

        ' If the group grid has no usable current row, the group falls back to 1 and the
        ' description to an empty string.
        Try
            intGpo = CInt(davGpo(grdGpo.CurrentRowIndex)("aCve"))
        Catch ex As Exception
            intGpo = 1
        End Try

        Try
            strDesGpo = CStr(davGpo(grdGpo.CurrentRowIndex)("aDes").Trim)
        Catch ex As Exception
            strDesGpo = ""
        End Try

        Exhibe_Cdx()
        chkNoBorrar.Checked = False
        Inicializar_Campos()

        bLoad = False

        Leer_Prm()

        ' Mid takes the drive of the current directory, for example "C:", giving
        ' C:\AltamarDocs\Cotizaciones. A failure to create it is ignored and startup continues.
        strPath = Mid(CurDir(), 1, 2) + "\" + "AltamarDocs\Cotizaciones"
        If Directory.Exists(strPath) = False Then

            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try

        End If

        strPath = "\Sistemas EJEMPLO\Ventas\" : strSft = "GarriRa.Exe"
        strSft = strPF + strPath + strSft
        ' On a 64-bit machine this reads, for example, Program Files (x86)\Sistemas
        ' EJEMPLO\Ventas\GarriRa.Exe.
        lblVer.Text = FileVersionInfo.GetVersionInfo(strSft).FileVersion
    End Sub

End Class
