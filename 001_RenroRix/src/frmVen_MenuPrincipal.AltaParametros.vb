' Seeds the PolCotPrm and PolCotIva tables with fixed rows and reads a numeric mode from the
' command line. Each insert routine puts its SQL text into the shared strVersion and then calls
' Actualiza_BDPol. That method runs the text on a newly opened cnnBDPol and records failure in
' bolError instead of throwing.
Imports System.Management
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form

    Public Structure CARPETA
        <VBFixedString(2)> Public Linea As String
    End Structure

    Private Sub Alta_Prm()
        Try
            'actualizar archivo PolCotPrm
            strVersion = "INSERT INTO PolCotPrm VALUES (" & PreparaStr("0001") & "," & PreparaStr(0.16) & "," & PreparaStr(0.18) & "," & PreparaStr(1) & "," & PreparaStr("100407") & ")"
            dapVersion.InsertCommand = New SqlClient.SqlCommand(strVersion, cnnBDPol)
            Actualiza_BDPol()
        Catch Ex As Exception
        Finally
            dapCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs whatever strVersion holds, so callers must set it first. The connection is opened and
    ''' closed on every call, and bolError is the only sign of success or failure.
    ''' </summary>
    Private Sub Actualiza_BDPol()
        Try
            'crear conexion
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdVersion = New SqlClient.SqlCommand(strVersion, cnnBDPol)
            dapVersion.InsertCommand() = New SqlClient.SqlCommand(strVersion, cnnBDPol)
            cmdVersion.ExecuteNonQuery()
            bolError = False
        Catch Ex As Exception
            bolError = True
        Finally
            dapVersion.Dispose()
            cmdVersion.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub Alta_Ivas()
        ' Inserts two rows: index 0 with rate 16 and index 1 with rate 8.
        For intI = 0 To 1
            Select Case intI
                Case 0 : decPorIva = 16
                Case 1 : decPorIva = 8
            End Select
            Try
                'actualizar archivo PolCotIva
                strVersion = "INSERT INTO PolCotIva VALUES (" & PreparaStr(intI) & "," & PreparaStr(decPorIva) & ")"
                dapVersion.InsertCommand = New SqlClient.SqlCommand(strVersion, cnnBDPol)
                Actualiza_BDPol()
            Catch Ex As Exception
            Finally
                dapVersion.Dispose()
            End Try
        Next
    End Sub

    Private Sub Leer_mMet()
        ' Element 0 of the arguments is the program path, so a count of 1 means no arguments were
        ' given.
        If Environment.GetCommandLineArgs.Count = 1 Then
            mMet = 0
        Else
            For mParm As Int32 = 1 To Environment.GetCommandLineArgs.Count - 1
                Select Case mParm
                    ' Only the first user argument sets mMet, and later ones are ignored. PadLeft
                    ' turns an empty argument into "0", giving 0, and text that CInt cannot
                    ' convert also falls back to 0.
                    Case 1
                        Try ' Trata de convertir la cadena args(mParm) 
                            ' a un entero .
                            mMet = CInt(Environment.GetCommandLineArgs(mParm).PadLeft(1, "0"c))
                        Catch e As Exception
                            ' Si ocurre un error asignamos el valor 0 
                            mMet = 0
                        End Try
                End Select
            Next mParm
        End If
    End Sub

End Class
