' Loads one CxcPrm parameter row into module-level settings, tests whether the SEG, Ope and Cxc
' connections can be opened, and drives a rotating-logo animation with two timers. Leer_Parametros
' and the PruebaConexion functions share the form's connection fields. Each sets the connection
' string before opening, and each closes and disposes the connection in a Finally block. Timer2
' enables Timer1 when its counter reaches intSegundos. Timer1 then redraws PicLogo as PicLogoF
' rotated one degree further per tick until a full turn, and then switches itself off.
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Security
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Globalization.CultureInfo
Imports System.Threading
Imports System.Runtime.InteropServices
Partial Public Class frmVen_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets bolExisteRegistro to True only when a row for strClave is read. Otherwise the flag
    ''' stays False and the fields keep their earlier values. Errors outside the per-column reads
    ''' are shown in a message box, not thrown.
    ''' </summary>
    Private Sub Leer_Parametros()
        Try
            bolExisteRegistro = False
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strPrm = "SELECT * FROM CxcPrm WHERE CxcPrm_Cve = @Cve"
            cmdCxc = New SqlCommand(strPrm, cnnBDCxc)
            ' A Nothing strClave is sent as an empty-string key.
            cmdCxc.Parameters.AddWithValue("@Cve", If(strClave, ""))
            dapCxc.SelectCommand = New SqlCommand(strPrm, cnnBDCxc)
            dapCxc.SelectCommand.Parameters.AddWithValue("@Cve", If(strClave, ""))
            ' Only the first matching row is used. Columns are read by position from SELECT *, so
            ' the table's column order matters.
            darCxc = cmdCxc.ExecuteReader
            If darCxc.HasRows Then
                If darCxc.Read() Then
                    Try
                        ' Each column has its own Try, because the Get methods throw on DBNull or
                        ' a type mismatch. A bad column then gets its default instead of aborting
                        ' the whole load.
                        modVecCxc = darCxc.GetString(2)
                    Catch ex As Exception
                        modVecCxc = StrDup(100, "0")
                    End Try
                    Try
                        modintDigDoc = darCxc.GetInt32(3)
                    Catch ex As Exception
                        modintDigDoc = 8
                    End Try
                    Try
                        modstrGpo = darCxc.GetString(5)
                    Catch ex As Exception
                        modstrGpo = ""
                    End Try
                    Try
                        modstrSel = darCxc.GetString(6)
                    Catch ex As Exception
                        modstrSel = ""
                    End Try
                    Try
                        modintSigno = darCxc.GetInt32(7)
                    Catch ex As Exception
                        modintSigno = 0
                    End Try
                    Try
                        moddecImp = darCxc.GetDecimal(8)
                    Catch ex As Exception
                        moddecImp = 0
                    End Try
                    Try
                        modForEdoCta = darCxc.GetString(9)
                    Catch ex As Exception
                        modForEdoCta = "000"
                    End Try
                    Try
                        modBanco = darCxc.GetString(10)
                    Catch ex As Exception
                        modBanco = "01"
                    End Try
                    Try
                        modPolCar = darCxc.GetString(11)
                    Catch ex As Exception
                        modPolCar = "PF"
                    End Try
                    Try
                        modPolAbo = darCxc.GetString(12)
                    Catch ex As Exception
                        modPolAbo = "PI"
                    End Try
                    Try
                        modCtaIva = darCxc.GetString(13)
                    Catch ex As Exception
                        modCtaIva = ""
                    End Try
                    Try
                        modNomCtaIva = darCxc.GetString(14)
                    Catch ex As Exception
                        modNomCtaIva = ""
                    End Try
                    Try
                        modPiva = darCxc.GetDecimal(15)
                    Catch ex As Exception
                        modPiva = "0"
                    End Try
                    Try
                        modForRec = darCxc.GetString(17)
                    Catch ex As Exception
                        modForRec = "000"
                    End Try
                    ' Reached once a row was read, even if every column fell back to its default.
                    bolExisteRegistro = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and failure alike, and closes the reader before the connection it
            ' reads from.
            cmdCxc.Dispose()
            dapCxc.Dispose()
            If darCxc IsNot Nothing Then darCxc.Close()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each tick draws PicLogoF rotated by the current angle into a bitmap sized to the rotated
    ''' bounds and shows it in PicLogo. Example, a 100 x 50 image at 90 degrees: the centered
    ''' corners (-50,-25), (50,-25), (-50,25), (50,25) become (-25,50), (-25,-50), (25,50),
    ''' (25,-50). Then xmin is -25 and ymin is -50, so the output is 50 x 100 and the shifted
    ''' corners are (0,100), (0,0), (50,100), (50,0).
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        strRota = intIr
        intIr = intIr + 1
        ' Works on a copy, so the source image in PicLogoF is never drawn into or disposed here.
        Dim bmWide As New Bitmap(PicLogoF.Image)
        Dim bmPaso, bmNew As Bitmap
        Dim ActualWidth, ActualHeight, CenterX, CenterY, HalfWide, _
                HalfHigh, Theta, ShiftX, ShiftY As Single

        ' Make graphics object to do drawing.
        Dim gr_new As Graphics

        ActualWidth = bmWide.Width
        ActualHeight = bmWide.Height
        ' Corners are upper-left, upper-right, lower-left, lower-right; DrawImage uses the first
        ' three.
        Dim corners_new(3) As Point
        corners_new(0) = New Point(0, 0)
        corners_new(1) = New Point(ActualWidth, 0)
        corners_new(2) = New Point(0, ActualHeight)
        corners_new(3) = New Point(ActualWidth, ActualHeight)

        ' Translate the center to the origin.
        HalfWide = CSng(ActualWidth / 2)
        HalfHigh = CSng(ActualHeight / 2)

        ' Translate center of the Image to the Origin (0, 0)
        Dim j As Long
        For j = 0 To 3
            corners_new(j).X -= HalfWide
            corners_new(j).Y -= HalfHigh
        Next j


        ' Degrees to radians; strRota holds the angle before intIr was incremented.
        Theta = Single.Parse(strRota) * Math.PI / 180.0
        Dim sin_theta As Single = CSng(Math.Sin(Theta))
        Dim cos_theta As Single = CSng(Math.Cos(Theta))
        Dim X, Y As Single

        For j = 0 To 3
            X = corners_new(j).X
            Y = corners_new(j).Y
            ' Rotation about the origin; with the screen's downward Y axis these signs turn the
            ' image counterclockwise.
            corners_new(j).X = CInt(X * cos_theta + Y * sin_theta)
            corners_new(j).Y = CInt(-X * sin_theta + Y * cos_theta)
        Next j

        ' The corners are symmetric about the center, so xmin and ymin are minus half the rotated
        ' bounding width and height. This is why the bitmap is sized -2*xmin by -2*ymin.
        Dim xmin, ymin As Single
        xmin = corners_new(0).X
        ymin = corners_new(0).Y
        For j = 1 To 3
            If xmin > corners_new(j).X Then xmin = corners_new(j).X
            If ymin > corners_new(j).Y Then ymin = corners_new(j).Y
        Next j
        For j = 0 To 3
            corners_new(j).X -= xmin
            corners_new(j).Y -= ymin
        Next j

        ' Draw the result onto the output Bitmap.
        bmNew = New Bitmap(CInt(-2 * xmin), CInt(-2 * ymin))
        gr_new = Graphics.FromImage(bmNew)


        ' DrawImage with a point array takes exactly three points (upper-left, upper-right,
        ' lower-left) and derives the fourth.
        ReDim Preserve corners_new(2)
        gr_new.DrawImage(bmWide, corners_new)
        gr_new.Dispose()
        bmWide.Dispose()

        Dim bmOld As Image = PicLogo.Image
        PicLogo.Image = bmNew
        ' Frees the previous frame, unless PicLogo held the same object as PicLogoF, which must
        ' stay usable as the source.
        If bmOld IsNot Nothing AndAlso bmOld IsNot PicLogoF.Image Then bmOld.Dispose()

        ' After the 360-degree frame the run stops and the angle restarts at 1.
        If intIr > 360 Then
            Timer1.Enabled = False
            intIr = 1
        End If

    End Sub
    ''' <summary>
    ''' After each reset to 1, the next rotation run starts after intSegundos - 1 more ticks.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        intJr = intJr + 1
        If intJr = intSegundos Then
            Timer1.Enabled = True
            intJr = 1
        End If
    End Sub
    ''' <summary>
    ''' Returns an empty string on success or when the connection is already open. On failure it
    ''' returns the exception message after showing an error box.
    ''' </summary>
    Function PruebaConexion_BDSeg(Optional ByVal UserName As String = "", _
        Optional ByVal Password As String = "", _
        Optional ByVal DataSource As String = "") As String
        If cnnBDSEG.State <> ConnectionState.Open Then
            Try
                cnnBDSEG.ConnectionString = modstrCnnBDSEG

                cnnBDSEG.Open()
                ' The Finally block still runs after this Return, so success only means the
                ' database could be opened; the connection ends closed.
                Return ""
            Catch exc As Exception
                MessageBox.Show("No puede abrir la Base de Datos " & _
                vbCr & cnnBDSEG.Database & vbCr & _
                "Verifique que esté adjuntada.", "No autorizado...", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return exc.Message
            Finally
                cnnBDSEG.Close()
                cnnBDSEG.Dispose()
            End Try
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Same test as PruebaConexion_BDSeg, for cnnBDOpe and modstrcnnBDOpe.
    ''' </summary>
    Function PruebaConexion_BDOpe(Optional ByVal UserName As String = "", _
        Optional ByVal Password As String = "", _
        Optional ByVal DataSource As String = "") As String
        If cnnBDOpe.State <> ConnectionState.Open Then
            Try
                cnnBDOpe.ConnectionString = modstrcnnBDOpe
                cnnBDOpe.Open()
                Return ""
            Catch exc As Exception
                MessageBox.Show("No puede abrir la Base de Datos " & _
                vbCr & cnnBDOpe.Database & vbCr & _
                "Verifique que esté adjuntada.", "No autorizado...", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return exc.Message
            Finally
                cnnBDOpe.Close()
                cnnBDOpe.Dispose()
            End Try
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Same test for cnnBDCxc, the connection object Leer_Parametros also uses.
    ''' </summary>
    Function PruebaConexion_BDCxc(Optional ByVal UserName As String = "", _
                Optional ByVal Password As String = "", _
                Optional ByVal DataSource As String = "") As String
        If cnnBDCxc.State <> ConnectionState.Open Then
            Try
                cnnBDCxc.ConnectionString = modstrcnnBDCxc
                cnnBDCxc.Open()
                Return ""
            Catch exc As Exception
                MessageBox.Show("No puede abrir la Base de Datos " & _
                vbCr & cnnBDCxc.Database & vbCr & _
                "Verifique que esté adjuntada.", "No autorizado...", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return exc.Message
            Finally
                cnnBDCxc.Close()
                cnnBDCxc.Dispose()
            End Try
        End If
        Return ""
    End Function

End Class
