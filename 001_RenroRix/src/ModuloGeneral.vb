' Módulo general: variables que comparten todas las formas de ambos programas (conexiones, usuario,
' licencia, parámetros del sistema y el paso de datos a los reportes).
Public Module ModuloGeneral

    Public mBor, mImp, mImpReg, mintFol, mMet, mMon, modCnx, modintDigDoc As Integer
    Public modintDigFac, modintSigno, modRep, modStaRep, modTip, mOpc, mTip As Integer
    Public mAju, mCto, mDecSalVenc, mDscTot, mHorSis, mHorSop, mIva0, mIva1 As Decimal
    Public mIva2, mIva3, moddecImp, modInteres, modPiva, modTca, mPdscTot, mSalAnt As Decimal
    ''' <summary>
    ''' These flags are written by the licence checks: mBolValUtiKeyDoc by ValidarUtiKeyDoc,
    ''' modAccesoAutorizado by Validar_VersionAut, and modAutorizaLicencia by Autoriza_Licencia,
    ''' which sets it to False before any check.
    ''' </summary>
    Public mBolValUtiKeyDoc, mExisteLicSs, modAccesoAutorizado, modAutorizaLicencia, modPassword As Boolean
    Public modDataView, modDataView2 As DataView
    ''' <summary>
    ''' mCod and mCve come from the SS key. Autoriza_Licencia refuses the licence when mCve is blank
    ''' or when mCod differs from the licence code.
    ''' </summary>
    Public mAse, mAsuEmi, mCli, mCms, mCod, mCom, mCopia, mCve As String
    Public mCveSmtp, mDeEmi, mDes, meMail, mFeAnoApr, mFec, mFeCadCer, mFecVal As String
    Public mFeNumApr, mFeNumCer, mFeRutCer, mFeRutSel, mFeSelPsw, mFeSer, mFol, mLicAutPc As String
    Public mLicPc, mMail, mMsgDsc, mMsgEmi, mMsgIva, mMsgIva8, mObs, modAccBD As String
    Public modAdu, modAge, modAlmCom, modAlmVta, modAno, modArchHtp, modAutorizaciones, modAutorizacionesDemo As String
    Public modBanco, modCarlin, modCiu, modClave, modClaveAse, modClaveCli, modClaveDep, modClaveFol As String
    Public modClaveGpo, modClaveIns, modClaveLicencia, modClavePol, modClaveUsuario, modClaveUsuarioAcceso, modClaveZon, modCliPub As String
    Public modCnr, modCodigo, modCodPos, modCol, modComent, modCp, modCtaComCliF, modCtaComPrv As String
    Public modCtaIva, modCtaIvaF, modCtaVta, modCtaVtaNom, modCveCiu, modDom, modEdo, modFiltros As String
    Public modForEdoCta, modForFac, modForNot, modForPre, modForRec, modImpNot, modLicPc, modLinFac As String
    Public modLogoChico, modLogoGrande, modLogoSierra, modLogoSolo, modLugExp, modMensaje, modMensaje2, modMesOpe As String
    Public modMsgFac, modMun, modNol, modNombreEmpresa, modNombreUsuarioAcceso, modNomComCliF, modNomComPrv, modNomCtaIva As String
    Public modNomCtaIvaF, modNomMes, modNomSvrSql, modNum, modOpciones, modPai, modPathCarpPcHtp, modPathCarpSvrSieHtp As String
    ''' <summary>
    ''' modSvrSql, modAccBD, modNomSvrSql and modPswSql are emptied and then refilled by each
    ''' Leer_servidor call from Servidor.ini.
    ''' </summary>
    Public modPathDirUti, modPathImag, modPathLics, modPathPdf, modPathSvrSieSqlHtp, modPolAbo, modPolCar, modPswSql As String
    Public modPswSqlNew, modRevAut, modRfc, modSa, modSierraNet, modStaCnx, modStaCnxCxc, modstrBDCnt As String
    Public modstrBDCxc, modstrBDDot, modstrBDOpe, modstrBDPol, modstrBDSEG, modstrcnnBDCnt, modstrcnnBDCxc, modstrcnnBDDot As String
    Public modstrcnnBDOpe, modstrcnnBDPol, modstrCnnBDSEG, modStrFiltro, modstrGpo, modstrSel, modStrSort, modSvrSql As String
    Public modTipo, modTipoF, modTit, modTitHtp, modVecAud, modVecCom, modVecCxc, modVecFac As String
    Public modVectorAnos, mPathUrl, mPswBd, mPswDoc, mPswEmi, mPswLic, mPswSft, mPswSql As String
    Public mPswSrv, mPswUsr, mPswUti, mPtoSmtp, mSegSmtp, mSta, mstrPathSvrSqlSft, mstrUrl As String
    Public mSvr, mSvrSmtp, mVecPol, mZon, mZon1, mZon2, mZon3, mZon4 As String
    Public mZon5, mZon6, mZon7, mZon8, strActividad, strTipo As String
    ''' <summary>
    ''' Has 11 slots (0 to 10). claseMacAdr clears and fills only 1..10 and puts "000000" in slot 1
    ''' when no card is found, so slot 0 is never used and claseLeerLicMacAdr reads slot 1.
    ''' </summary>
    Public modLicMacAdr(10) As String
    Public modDia As Integer
    Public modSistema As Integer = 38
    Public modTip2, modNombreGrupo, modGrupo, modFiltro, modFechas, mPathRpt, mPathPdf, mPathImce As String
    Public mPathCot, mPathCfd, mPathCer As String

    ''' <summary>Registra en la bitácora de seguridad la actividad (strTipo, strActividad) del usuario.</summary>
    Public Sub Registra_seguridad()
        ' Takes its arguments from the shared strTipo and strActividad, so callers set both first.
        ' Registrar opens its own BDSeg connection, cuts the activity to 250 characters and shows
        ' any error in a message box instead of raising it.
        Dim claRegSeg As New claseRegistraSeguridad
        claRegSeg.Registrar(strTipo, strActividad)
    End Sub

    ''' <summary>Brackets the characters a DataView LIKE pattern reads as wildcards, so they match as text.</summary>
    Public Function EscapaLike(ByVal strValor As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In strValor
            ' Only these four characters are wrapped. For example, "50%*[x]" becomes
            ' "50[%][*][[]x[]]". A closing bracket is wrapped too so that the pattern stays
            ' balanced.
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function
End Module
