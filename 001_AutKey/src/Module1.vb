#Region "Importaciones"
Imports System.Data.SqlClient
#End Region

Module Module1

    ''' <summary>
    ''' Holds the same three string fields that open RegistroLicencia, without the remaining license
    ''' fields.
    ''' </summary>
    Public Structure LicenciaTemporal
        Dim Licencia As String
        Dim NombreFiscal As String
        Dim Codigo As String
    End Structure

    ''' <summary>
    ''' Every field of a license record is a String, including those named for dates and numbers, so
    ''' any conversion falls to the code that reads them.
    ''' </summary>
    Public Structure RegistroLicencia
        Dim Licencia As String
        Dim NombreFiscal As String
        Dim Codigo As String
        Dim Clave As String
        Dim Autorizaciones As String
        Dim StatusPrueba As String
        Dim FechaPrueba As String
        Dim NumeroAut As String
        Dim NumeroSta As String
        Dim NumRemAut As String
        Dim LicPc As String
        Dim Cnx As String
        Dim ValidBin As String
    End Structure

    Public Structure RegistroServidor
        Dim RegistroSql As String
    End Structure

    Public Structure RegistroLicPc
        Dim RegLicPc As String
    End Structure

    ''' <summary>
    ''' Public module fields are shared program-wide; frmSeg_Acceso, for example, opens its
    ''' connection with modstrCnnBDSEG, so that string must be set before the login form reads a
    ''' user.
    ''' </summary>
    Public modSvrSql As String
    Public modNomSvrSql As String
    Public modPswSql As String
    Public modSvrSS As String
    Public mLicPc As String
    Public modstrBDSEG As String
    Public modstrBDAUT As String
    Public modstrCnnBDSEG As String
    Public modstrCnnBDAUT As String
    Public modstrCnnBDCxc As String
    Public modstrCnnBDOpe As String
    Public modstrBDCxc As String
    Public modstrBDOpe As String
    Public mLicAutPc As String
    Public modRemAut As String
    Public modCnx As String
    Public modAccBD As String
    Public modAccBD2 As String
    Public modLogoSierra As String
    Public modLogoGrande As String
    Public modLogoChico As String
    Public modLogoSolo As String
    Public mSvr As String
    Public mPswUsr As String
    Public mPswDoc As String
    Public mPswSft As String
    Public mPswUti As String
    Public mPswSql As String
    Public mPswBd As String
    Public mPswSrv As String
    Public mPswLic As String
    Public mFecVal As String
    Public mPathUrl As String
    Public mstrUrl As String
    Public mstrPathSvrSqlSft As String
    Public mBolErrorSS As String


    Public modFec As Date
    Public modSistema As String
    Public modClaveUsuario As String    'propiedades de registros
    Public modClaveUsuarioAcceso As String   'propiedades de registros

    Public modNombreUsuario As String   'propiedades de registros
    Public modNombreUsuarioAcceso As String   'propiedades de registros
    Public modstrSort As String
    Public modAccesoAutorizado As Boolean
    Public modClaveNet As String
    Public modClaveOpe As String
    Public modRep As Integer
    Public modError As Boolean
    Public modClaveLicencia As String
    Public modNombreEmpresa As String
    Public modSierra As String
    Public modCodigo As String
    Public modNombreFiscal As String
    Public modNombreComercial As String
    Public modLicCon As String
    Public modPer As String
    Public mTit As String
    Public modAutorizacion As String
    ''' <summary>
    ''' Set to True by frmSeg_Acceso only when the typed password matches the stored one; its load,
    ''' each new attempt and the third failure reset it to False.
    ''' </summary>
    Public modPassword As Boolean
    Public mMac As String
    Public modNomSvr As String

    Public strTipo As String
    Public strActividad As String

    ''' <summary>
    ''' Mid(CurDir, 1, 2) keeps the first two characters of the current directory, so a working
    ''' folder of C:\Apps\Bin gives C:\SierraDocs\Imag; these four paths are fixed when the module
    ''' is initialized.
    ''' </summary>
    Public modPathImag As String = Mid(CurDir, 1, 2) & "\SierraDocs\Imag"
    Public modPathPdf As String = Mid(CurDir, 1, 2) & "\SierraDocs\Pdf"
    Public modPathPps As String = Mid(CurDir, 1, 2) & "\SierraDocs\Pps"
    Public modPathLics As String = Mid(CurDir, 1, 2) & "\SierraLics"

#Region "Cambio DTN"
    'Permite la autentificación
    Public modUsuario As String = "9998"
    Public modPsw As String = "<PASSWORD>"
#End Region

    ''' <summary>
    ''' Copies the access user's key and name, set by frmSeg_Acceso when a user is read, plus
    ''' strTipo and strActividad into the shared claRegSeg before calling its Registra_Seguridad, so
    ''' callers must set those two strings first.
    ''' </summary>
    Public Sub Registra_seguridad()
        claRegSeg.NumeroUsuario = modClaveUsuarioAcceso
        claRegSeg.NombreUsuario = modNombreUsuarioAcceso
        claRegSeg.Tipo = strTipo
        claRegSeg.Actividad = strActividad
        claRegSeg.Registra_Seguridad()
    End Sub

    Public modDataView As New DataView
    Public modMaxDiasAut As Integer = 3650
    Public modMaxSistemas As Integer = 27
    ''' <summary>
    ''' One shared instance, so property values left by one Registra_seguridad call remain until the
    ''' next call overwrites them.
    ''' </summary>
    Public claRegSeg As New claseRegistraSeguridad
    Public mMsgLic As String
    Public mBolValUtiKeyDoc As Boolean
    Public intLongReg As Integer = 1024


End Module
