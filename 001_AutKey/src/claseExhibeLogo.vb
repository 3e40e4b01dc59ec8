Imports System.IO

''' <summary>
''' Carga el logo de la aplicación, Logo.png de la carpeta modPathImag (SierraDocs\Imag); Nothing
''' cuando el archivo no existe.
''' </summary>
Public Class claseExhibeLogo

    Public clase_imgLogo As Image

    Public Sub clase_ExhibeLogo()
        Dim strLogo As String = modPathImag & "\Logo.png"
        clase_imgLogo = Nothing
        If File.Exists(strLogo) Then
            clase_imgLogo = New Bitmap(New MemoryStream(File.ReadAllBytes(strLogo)))
        End If
    End Sub

End Class
