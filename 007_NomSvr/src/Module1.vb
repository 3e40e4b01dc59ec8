Option Explicit On 
Option Strict On
''' <summary>
''' Shared state read and written by the forms. modSvrSql starts as 50 spaces, the same width as the
''' MaxLength of txtLoc.
''' </summary>
Module Module1
    'Constantes para el servidor SQL
    Public modSvrSql As String = Space(50)
    Public modSvrSS As String
    Public modNomSvrSql As String
    Public modPswSql As String
    Public modAccBD As String
    Public modAccBD2 As String
    Public mMac As String
    Public modNomSvr As String
    Public modCnx As Integer
    ''' <summary>
    ''' Uses the same drive rule as Loc, so a current directory on "D:" gives "D:\SierraLics".
    ''' </summary>
    Public modPathLics As String = Mid(CurDir, 1, 2) & "\SierraLics"
    Public modErrorSvr As Boolean
    ''' <summary>
    ''' Loc sets modAlta to False and modBaja to True on load. A successful authorization sets
    ''' modAlta to True, and a deletion sets modBaja to True.
    ''' </summary>
    Public modAlta As Boolean
    Public modBaja As Boolean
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
    Public mLicPc As String
    Public mMsgLic As String
    Public mLicAutPc As String
    Public modClaveLicencia As String
    Public modNombreEmpresa As String
    Public modCodigo As String
    Public modAutorizaciones As String
    Public modAutorizacionesDemo As String
    Public modCnr As String
    Public mCod As String
    Public mCve As String
    Public modLicPc As String
    Public mPathUrl As String
    Public mstrUrl As String
    Public mstrPathSvrSqlSft As String
    Public mBolErrorSS As String
    Public intLongReg As Integer = 1024
    Public modstrBDSEG As String
    Public modstrCnnBDSEG As String
    Public modErr As Boolean
    ''' <summary>
    ''' Every field is held as a String, including the counts and the status code.
    ''' </summary>
    Public Structure RegistroLicencia
        Dim Licencia As String       'Licencia
        Dim NombreFiscal As String   'Nombre de la Empresa
        Dim Codigo As String         'Código de Autorización
        Dim Clave As String          'Clave de Software
        Dim Autorizaciones As String 'Autorizaciones
        Dim StatusPrueba As String   'Status de licencia 0=De Prueba 1=Licencia Válida 2=Licencia Inválida
        Dim FechaPrueba As String    'Fecha de Prueba
        Dim NumeroAut As String      'Numero máximo de usuarios Autorizados (Concurrentes)
        Dim NumeroSta As String      'Número máximo de Estaciones adicionales por usuario Autorizado.
        Dim NumRemAut As String      'Número de Terminales remotas autorizadas
        Dim LicPc As String          'Licencia Válida para PC Local
        Dim Cnx As String            'Tipo de Conexión
        Dim ValidBin As String       'Validación para conexión Binary
    End Structure
    Public Structure RegistroParametro
        Dim Registro As String
    End Structure
    Public Structure RegistroServidor
        Dim RegistroSql As String    'Nombre del Servidor SQL
    End Structure
End Module
