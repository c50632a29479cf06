Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Valores compartidos por todas las formas del sistema: licencia, conexiones, usuario,
''' parámetros leídos de las bases de datos y los datos de la hoja de servicio que se imprime.
''' </summary>
Public Module modGeneral

#Region "Sistema y licencia"
    ' Número fijo de este sistema: clave de SegOpciones y posición en el vector de SegAnos.
    Public modSistema As String = "05"
    ''' <summary>
    ''' Part of the operations database name that Define_conexion builds, so each licence key points
    ''' at its own set of yearly databases.
    ''' </summary>
    Public modClaveLicencia As String
    Public modNombreEmpresa As String
    Public modCodigo As String
    Public modLicPc As String
    Public modCnr As String
    Public modAutorizaciones As String
    Public modAutorizacionesDemo As String
    Public modAutorizaLicencia As Boolean
    Public modAccesoAutorizado As Boolean
    ''' <summary>
    ''' Declared with upper bound 10, so it has eleven slots, 0 to 10. Leer_mLicPc compares only
    ''' slots 1 to 10 with mLicPc, which leaves slot 0 out of that check.
    ''' </summary>
    Public modLicMacAdr(10) As String
    Public mLicPc As String
    Public mLicAutPc As String
    Public mCod As String
    Public mCve As String
    Public mSta As String
    Public mExisteLicSs As Boolean
    Public mBolValUtiKeyDoc As Boolean
    ' Carpeta de las licencias: la misma unidad de la licencia temporal.
    Public modPathLics As String = Mid(CurDir(), 1, 2) & "\WinLic"
#End Region

#Region "Servidores y conexiones"
    ' Servidor de licencias y actualizaciones; se lee antes de Leer_servidor.
    Public mSvr As String = My.Settings.Svr
    Public mPathUrl As String
    Public mstrUrl As String
    Public mstrPathSvrSqlSft As String
    ''' <summary>
    ''' Used as the Data Source of every connection string that Define_conexion builds, and shown as
    ''' the text of status bar panel 6.
    ''' </summary>
    Public modSvrSql As String
    Public modNomSvrSql As String
    ''' <summary>
    ''' Asigna_modCnx maps this code to modCnx. Only three exact six-character codes are recognised,
    ''' and anything else, including an unset value, counts as local.
    ''' </summary>
    Public modAccBD As String
    ''' <summary>
    ''' 0 is local, 1 is network and 2 is internet. A value of 1 makes Leer_mLicPc accept the
    ''' machine without comparing any addresses.
    ''' </summary>
    Public modCnx As Integer
    ''' <summary>
    ''' Goes into the Password part of all three connection strings that Define_conexion builds for
    ''' user sa, so changing it affects the BDSeg, BDPol and BDOpe connections together.
    ''' </summary>
    Public modPswSql As String
    Public mPswUsr As String
    Public mPswDoc As String
    Public mPswSft As String
    Public mPswUti As String
    Public mPswSql As String
    Public mPswBd As String
    Public mPswSrv As String
    Public mPswLic As String
    Public mFecVal As String

    ''' <summary>
    ''' Define_conexion fills the six fields from here down to modstrcnnBDOpe. Each string carries
    ''' POOLING=FALSE, so closing a connection ends it on the server rather than returning it to a
    ''' pool.
    ''' </summary>
    Public modstrBDSEG As String
    Public modstrCnnBDSEG As String
    Public modstrBDPol As String
    Public modstrcnnBDPol As String
    Public modstrBDOpe As String
    Public modstrcnnBDOpe As String
    Public modstrBDCxc As String
    Public modstrcnnBDCxc As String
    Public modstrBDCnt As String
    Public modstrcnnBDCnt As String
    Public modstrBDDot As String
    Public modstrcnnBDDot As String
#End Region

#Region "Usuario y seguridad"
    Public modPassword As Boolean
    Public modClaveUsuario As String
    Public modClaveUsuarioAcceso As String
    Public modNombreUsuarioAcceso As String
    ''' <summary>
    ''' Holds the option vector that Leer_Opciones reads. When no user record or no vector was found
    ''' it holds 100 zeros, so every slot reads as not granted.
    ''' </summary>
    Public modOpciones As String
    ' "0" sólo las asesorías propias, "1" todas.
    Public mMisReg As String
    ' "1" limita la lista de clientes a las zonas mZon1 a mZon8.
    Public mZon As String
    Public mZon1 As String
    Public mZon2 As String
    Public mZon3 As String
    Public mZon4 As String
    Public mZon5 As String
    Public mZon6 As String
    Public mZon7 As String
    Public mZon8 As String
    Public strTipo As String
    Public strActividad As String
#End Region

#Region "Año y mes de operación"
    ''' <summary>
    ''' The year as text. It goes into the operations database name and into the February leap test
    ''' in Calcular_UltDia, where Val turns it into a number.
    ''' </summary>
    Public modAno As String
    Public modVectorAnos As String
    ''' <summary>
    ''' The two-digit month read from OpePrm column 7, or "01" when that read fails. Nombre_Mes and
    ''' Calcular_UltDia read it through Val, so "03" and "3" give the same result.
    ''' </summary>
    Public modMesOpe As String
    Public modNomMes As String
    ''' <summary>
    ''' Set by Calcular_UltDia to 31, 30, or 28 or 29 for February. For example, month 02 of year
    ''' 2023 gives 123 Mod 4 = 3, so the value is 28.
    ''' </summary>
    Public modDia As Integer
#End Region

#Region "Imágenes"
    ''' <summary>
    ''' Built once from the application folder when the module is first used.
    ''' Carga_ParametrosImagenes appends the logo file names to it.
    ''' </summary>
    Public modPathImag As String = My.Application.Info.DirectoryPath & "\Imagenes"
    Public modLogoChico As String
    Public modLogoGrande As String
    Public modLogoSolo As String
    Public modLogoSierra As String
    Public modSierraNet As String
#End Region

#Region "Parámetros de operación (OpePrm)"
    Public modDom As String
    Public modCol As String
    ''' <summary>
    ''' First loaded from OpePrm column 11. Leer_Ciudad replaces it with the OpeCiu name when the
    ''' city is found, and it becomes "" if column 93 cannot be read.
    ''' </summary>
    Public modCiu As String
    ''' <summary>
    ''' Filled only by Leer_Ciudad, and cleared together with modCiu when the city key cannot be
    ''' read.
    ''' </summary>
    Public modEdo As String
    Public modPai As String
    Public modCveCiu As String
    Public modRfc As String
    ''' <summary>
    ''' modCp and modCodPos both come from OpePrm column 91, so after a successful read they hold
    ''' the same value.
    ''' </summary>
    Public modCp As String
    Public modCodPos As String
    Public modNum As String
    Public modMun As String
    ''' <summary>
    ''' Defaults to 1 when column 13 is null or is not a decimal.
    ''' </summary>
    Public modTca As Decimal
    Public modMensaje As String
    Public modMensaje2 As String
    Public modInteres As Decimal
    Public modRevAut As String
    Public modAlmCom As String
    Public modAlmVta As String
    Public modAdu As String
    Public modCtaIva As String
    Public modNomCtaIva As String
    Public modTipo As String
    Public modCtaComPrv As String
    Public modNomComPrv As String
    ''' <summary>
    ''' Falls back to 250 characters of "0", as modVecFac does.
    ''' </summary>
    Public modVecCom As String
    Public modCtaIvaF As String
    Public modNomCtaIvaF As String
    Public modTipoF As String
    Public modCtaComCliF As String
    Public modNomComCliF As String
    Public modVecFac As String
    Public modCtaVta As String
    Public modCtaVtaNom As String
    Public modLugExp As String
    Public modImpNot As String
    Public modCliPub As String
    Public modComent As String
    Public modForFac As String
    Public modForPre As String
    Public modForNot As String
    Public modAge As String
    Public modCarlin As String
    Public modLinFac As String
    Public modintDigFac As Integer
    Public mFeSer As String
    Public mFeRutSel As String
    Public mFeSelPsw As String
    Public mFeRutCer As String
    Public mFeNumCer As String
    Public mFeCadCer As String
    Public mFeNumApr As String
    Public mFeAnoApr As String
    ''' <summary>
    ''' The four rates are loaded in order from OpePrm columns 103 to 106.
    ''' </summary>
    Public mIva0 As Decimal
    Public mIva1 As Decimal
    Public mIva2 As Decimal
    Public mIva3 As Decimal
#End Region

#Region "Correo electrónico"
    ''' <summary>
    ''' Falls back to a fixed host name when column 94 is null. The port kept in mPtoSmtp is text,
    ''' not a number.
    ''' </summary>
    Public mSvrSmtp As String
    Public mCveSmtp As String
    Public mSegSmtp As String
    Public mPtoSmtp As String
    Public mDeEmi As String
    Public mPswEmi As String
    Public mAsuEmi As String
    Public mMsgEmi As String
    Public mCopia As String
    Public mEmaGZ As String
    Public mEmaGG As String
    Public mEmaCN As String
    Public mEmaDG As String
#End Region

#Region "Parámetros de pólizas (PolPrm)"
    ''' <summary>
    ''' These are the rates that Asigna_Costo charges: system 37 uses mHorSop and every other system
    ''' uses mHorSis. With a rate of 150 and days "01", the cost is 1 * 150 + 150 = 300.00.
    ''' </summary>
    Public mHorSis As Decimal
    Public mHorSop As Decimal
    Public mVecPol As String
    Public mintDiasSalVen As Integer
    Public mdecImpSalVen As Decimal
#End Region

#Region "Reportes"
    Public modRep As Integer
    Public mTip As Integer
    Public mTit As String
    Public modFiltros As String
    Public modDataView As DataView
    Public mPathPdf As String
    ' Hoja de servicio
    Public mFol As String
    Public mFec As String
    Public mHor As String
    Public mAse As String
    Public mCli As String
    Public mCom As String
    Public mSis As String
    Public mSol As String
    Public mDes As String
    Public mTie As String
    Public mCto As Decimal
    Public mMsg As String
    Public mMsg2 As String
    Public mMsg3 As String
    Public mMail As String
    Public mCancel As String
#End Region

    ''' <summary>
    ''' Registra en la bitácora de seguridad (BDSeg) la actividad strTipo / strActividad del
    ''' usuario: E entrada, S salida, A alta, R reporte.
    ''' </summary>
    Public Sub Registra_seguridad()
        ' A local connection, separate from the form's cnnBDSEG, so logging never touches the
        ' form's connection objects.
        Dim cnnBDSeg As New SqlConnection
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            ' The INSERT has no column list, so the six values must match the columns of
            ' SegBitacora in number and order.
            Dim cmdSeg As New SqlCommand("INSERT INTO SegBitacora VALUES (@Fecha, @ClaveUsuario, @NombreUsuario, @Sistema, @Tipo, @Actividad)", cnnBDSeg)
            cmdSeg.Parameters.AddWithValue("@Fecha", Now)
            ' Appending "" turns a field that holds Nothing into an empty string, so each
            ' parameter always carries a value.
            cmdSeg.Parameters.AddWithValue("@ClaveUsuario", modClaveUsuarioAcceso & "")
            cmdSeg.Parameters.AddWithValue("@NombreUsuario", modNombreUsuarioAcceso & "")
            cmdSeg.Parameters.AddWithValue("@Sistema", modSistema)
            cmdSeg.Parameters.AddWithValue("@Tipo", strTipo & "")
            cmdSeg.Parameters.AddWithValue("@Actividad", strActividad & "")
            cmdSeg.ExecuteNonQuery()
        Catch ex As Exception
            ' The error is only shown here. The caller is not told that the entry was not written.
            MessageBox.Show(ex.Message.ToString, "Seguridad", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and on failure alike, so the connection is released even when Open
            ' or the insert throws.
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' El texto tecleado como literal de un filtro LIKE de DataView: *, %, [ y ] van entre
    ''' corchetes, así "A*B" busca "A*B" y no rompe la expresión.
    ''' </summary>
    Public Function PreparaLike(ByVal strTexto As String) As String
        ' A single pass wraps each matched character in brackets, and the brackets it adds are not
        ' processed again. For example, "50%" becomes "50[%]" and "]" becomes "[]]".
        Return System.Text.RegularExpressions.Regex.Replace(strTexto, "[\[\]*%]", "[$0]")
    End Function

End Module
