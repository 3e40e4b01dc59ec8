Imports System.Windows.Forms
Imports System.Security
Imports System.Security.Cryptography

''' <summary>
''' Module members are shared, with one copy per application domain, and any code in this assembly
''' can read or overwrite them without qualification.
''' </summary>
Module Module1

    Structure RegistroLicencia
        'Contiene el registro de la licencia de uso (binaria)
        Dim Licencia As String          'No. de Serie de la licencia (con guiones)
        Dim NombreFiscal As String      'Nombre Fiscal del cliente
        Dim Codigo As String            'Codigo del cliente
        Dim Clave As String             'Contraseña del cliente
        Dim Autorizaciones As String    'Indica las autorizaciones acumuladas en la licencia
        Dim StatusPrueba As String      'Indica si la licencia es de prueba o activa 
        Dim FechaPrueba As String       'Fecha apartir de la cual se usara la licencia los dias marcados en FechaVig
        Dim NumeroAut As String
        Dim NumeroSta As String
        Dim NumRemAut As String
        Dim LicPc As String
        Dim Cnx As String
        Dim ValidBin As String
    End Structure

    Structure RegistroServidor
        'Contiene la informacion de la conexion con el servidor
        Dim RegistroSql As String       'Parametros de conexion con el servidor de SQL
    End Structure

    Structure RegistroLicPc
        Dim RegLicPc As String
    End Structure

    Structure LicenciaTemporal
        Dim Licencia As String      'No. de serie de licencia (Sie)
        Dim NombreFiscal As String  'Nombre fiscal del cliente
        Dim Codigo As String        'Codigo del cliente
    End Structure

    Friend modSvrSql As String
    Friend modNomSvrSql As String
    Friend modSvrSS As String

    Friend modPswSql As String


    Friend mLicPc As String


    Friend modstrBDSEG As String  'Base de datos de (SeguridadSistemas)
    Friend modstrCnnBDSEG As String

    Friend modstrBDAUT As String  'Base de datos de (Autorizaciones)
    Friend modstrCnnBDAUT As String

    Friend modAccBD As String
    Friend modAccBD2 As String

    Friend modCnx As String
    Friend modCnxAut As String

    Friend modLogoSierra As String
    Friend modLogoGrande As String
    Friend modLogoChico As String
    Friend modLogoSolo As String

    Friend modError As Boolean
    Friend mErrorLeerSvr As Boolean

    Friend modStrSort As String

    Friend modMsgCve As String
    Friend modNumMsg As String

    Friend modNombreEmpresa As String
    Friend modClaveLicencia As String

    Friend modCodigo As String
    Friend modVigencia As String
    Friend modDias As String

    Friend modCodAut As String

    Friend modComent As String

    Friend modMaxSistemas As Integer = 50

    Friend modAutorizaciones As String

    ''' <summary>
    ''' Every name in this statement is a String, because the single As clause covers all the names
    ''' before it.
    ''' </summary>
    Friend mSvr, mPswUsr, mPswDoc, mPswSft, _
    mPswUti, mPswSql, mPswBd, mPswSrv, mPswLic, modClave, mLicAutPc, mFecVal, mCod, mCve As String

    Friend mPathUrl, mstrUrl As String

    ''' <summary>
    ''' Only the first two characters of the working directory are kept, so "C:\Apps\Sierra" gives
    ''' "C:\SierraDocs\Imag". These are evaluated once when the module initializes, so later changes
    ''' to the working directory don't move them.
    ''' </summary>
    Friend modPathImag As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Imag"
    Friend modPathPdf As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Pdf"
    Friend modPathPps As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Pps"
    ''' <summary>
    ''' The licenses folder uses the same drive as the document folders.
    ''' </summary>
    Friend modPathLics As String = Mid(CurDir(), 1, 2) & "\SierraLics"

    Friend modMaxDiasAut As Integer = 365

    Friend mstrPathSvrSqlSft As String

    Friend mBolErrorSS As String

    Friend intLongReg As Integer = 1024
    Friend modLicPc As String

    Friend modAutorizacionesDemo As String
    Friend modCnr As String

    Friend modPassword As String

    Friend modClaveLicPc As String


    Friend mBolValUtiKeyDoc As Boolean

    Friend mSta As String
    Friend mPosAut, mRemAut, mTabAut, mCelAut As String
    Friend mintCnx As Integer
    Friend mPolAct, mPolSis, mPolSop, mPolRen, mVecAutPdv As String

End Module
