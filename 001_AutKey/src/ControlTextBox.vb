Namespace ControlTextBoxEntero

    ''' <summary>
    ''' Caja de texto que sólo acepta números enteros.
    ''' </summary>
    Public Class clase_TextBoxEntero
        Inherits TextBox

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

    End Class

End Namespace

Namespace ControlTextBoxString

    ''' <summary>
    ''' Caja de texto para cadenas.
    ''' </summary>
    Public Class clase_TextBoxString
        Inherits TextBox
    End Class

End Namespace
