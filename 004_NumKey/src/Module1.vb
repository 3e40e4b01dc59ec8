''' <summary>
''' Declares a one-field Registro structure, whose type Form1 uses for strRegPrm, and public
''' module-level variables visible to the whole program. modLicMacAdr holds eleven strings, indices
''' 0 through 10, because a VB array bound is the upper index.
''' </summary>
Module Module1
    Structure RegistroParametro
        Dim Registro As String
    End Structure

    Public mSvr As String
    Public mPswUsr As String
    Public mPswDoc As String
    Public mPswSft As String
    Public mPswUti As String
    Public mPswSql As String
    Public mPswBd As String
    Public mPswSrv As String
    Public mPswLic As String
    Public mPathUrl As String
    Public mstrUrl As String
    Public mstrPathSvrSqlSft As String


    Public modLicPc As String
    Public mMsgLic As String
    Public mBolErrorSS As String

    Public mErrorLeerSvr As Boolean
    Public modCnr As String

    Public modAutorizacionesDemo As String
    Public modManualSis As String
    Public modPathMan As String
    Public mdblLic As Decimal

    Public modMac As String
    Public modLicMacAdr(10) As String

End Module
