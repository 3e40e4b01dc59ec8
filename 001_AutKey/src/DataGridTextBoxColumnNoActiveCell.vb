''' <summary>
''' Columna de texto de un DataGrid que nunca abre la caja de edición en la celda, así un click
''' selecciona el renglón.
''' </summary>
Public Class DataGridTextBoxColumnNoActiveCell
    Inherits DataGridTextBoxColumn

    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
    End Sub

End Class
