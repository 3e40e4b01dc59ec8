Imports System.Drawing.Printing

''' <summary>
''' Reporte de licencias: los renglones de modDataView bajo el periodo modPer, en vista previa y
''' con botón para imprimir.
''' </summary>
Public Class frmAut_ImpReportes
    Inherits System.Windows.Forms.Form

    Friend WithEvents docReporte As New PrintDocument
    Friend WithEvents ppcReporte As New PrintPreviewControl
    Friend WithEvents btnImprimir As New Button
    Private intRenglon As Integer
    Private strColumnas() As String = {"aLic", "aNof", "aZon", "aGpo", "aDia", "aSal"}
    Private intAncho() As Integer = {70, 330, 60, 60, 50, 90}

    Public Sub New()
        MyBase.New()
        Text = "Reporte de licencias"
        ClientSize = New Size(700, 560)
        btnImprimir.Text = "Imprimir"
        btnImprimir.Dock = DockStyle.Top
        ppcReporte.Dock = DockStyle.Fill
        ppcReporte.Document = docReporte
        Controls.Add(ppcReporte)
        Controls.Add(btnImprimir)
    End Sub

    Private Sub frmAut_ImpReportes_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ppcReporte.InvalidatePreview()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImprimir.Click
        docReporte.Print()
    End Sub

    Private Sub docReporte_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles docReporte.BeginPrint
        intRenglon = 0
    End Sub

    Private Sub docReporte_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles docReporte.PrintPage
        Dim fntTexto As New Font("Arial", 8)
        Dim sngY As Single = e.MarginBounds.Top
        Dim sngX As Single
        e.Graphics.DrawString("Reporte de licencias   Periodo: " & modPer, New Font("Arial", 11, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, sngY)
        sngY += 30
        sngX = e.MarginBounds.Left
        For intI As Integer = 0 To strColumnas.Length - 1
            e.Graphics.DrawString(strColumnas(intI), fntTexto, Brushes.Black, sngX, sngY)
            sngX += intAncho(intI)
        Next
        sngY += 20
        Do While intRenglon < modDataView.Count AndAlso sngY < e.MarginBounds.Bottom
            sngX = e.MarginBounds.Left
            For intI As Integer = 0 To strColumnas.Length - 1
                e.Graphics.DrawString(modDataView(intRenglon)(strColumnas(intI)).ToString, fntTexto, Brushes.Black, sngX, sngY)
                sngX += intAncho(intI)
            Next
            sngY += 16
            intRenglon += 1
        Loop
        e.HasMorePages = intRenglon < modDataView.Count
    End Sub

End Class
