''' <summary>
''' Declarada por Form1; nada suyo se usa.
''' </summary>
Public Class claseLicPc
End Class
