Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Cifra y descifra los registros de una línea de los archivos de licencia (LicSvr.key, LicPc.key,
''' SvrLoc, ss.dat, SS*.key): TripleDES con la clave derivada por MD5, escrito como texto Base64.
''' </summary>
Public Class EncDecMD5

    Private Const strClave As String = "SierraLicencias"

    Private Function Crear_Algoritmo() As TripleDESCryptoServiceProvider
        Dim md5 As New MD5CryptoServiceProvider
        Dim des As New TripleDESCryptoServiceProvider
        des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(strClave))
        des.Mode = CipherMode.ECB
        des.Padding = PaddingMode.PKCS7
        Return des
    End Function

    Public Function EncryptPassword(ByVal strTexto As String) As String
        Dim bytDatos As Byte() = Encoding.UTF8.GetBytes(strTexto)
        Return Convert.ToBase64String(Crear_Algoritmo().CreateEncryptor().TransformFinalBlock(bytDatos, 0, bytDatos.Length))
    End Function

    ''' <summary>
    ''' Texto que no salió de EncryptPassword lanza FormatException o CryptographicException.
    ''' </summary>
    Public Function DecryptPassword(ByVal strTexto As String) As String
        Dim bytDatos As Byte() = Convert.FromBase64String(strTexto)
        Return Encoding.UTF8.GetString(Crear_Algoritmo().CreateDecryptor().TransformFinalBlock(bytDatos, 0, bytDatos.Length))
    End Function

End Class
