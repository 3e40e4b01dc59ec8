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
    Private intAncho() As Integer = {40, 210, 55, 35, 35, 65}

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
        ' The preview left its own controller on the document: print to the printer instead.
        docReporte.PrintController = New StandardPrintController
        docReporte.Print()
    End Sub

    Private Sub docReporte_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles docReporte.BeginPrint
        intRenglon = 0
    End Sub

    Private Sub docReporte_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles docReporte.PrintPage
        ' In points, the margins turned from hundredths of an inch: mono's printer places text given
        ' in hundredths of an inch as if they were points, past the right margin.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim fntTexto As New Font("Arial", 8)
        Dim sngIzq As Single = e.MarginBounds.Left * 0.72F
        Dim sngY As Single = e.MarginBounds.Top * 0.72F
        Dim sngX As Single
        e.Graphics.DrawString("Reporte de licencias   Periodo: " & modPer, New Font("Arial", 11, FontStyle.Bold), Brushes.Black, sngIzq, sngY)
        sngY += 22
        sngX = sngIzq
        For intI As Integer = 0 To strColumnas.Length - 1
            e.Graphics.DrawString(strColumnas(intI), fntTexto, Brushes.Black, sngX, sngY)
            sngX += intAncho(intI)
        Next
        sngY += 14
        Do While intRenglon < modDataView.Count AndAlso sngY < e.MarginBounds.Bottom * 0.72F
            sngX = sngIzq
            For intI As Integer = 0 To strColumnas.Length - 1
                e.Graphics.DrawString(modDataView(intRenglon)(strColumnas(intI)).ToString, fntTexto, Brushes.Black, sngX, sngY)
                sngX += intAncho(intI)
            Next
            sngY += 12
            intRenglon += 1
        Loop
        e.HasMorePages = intRenglon < modDataView.Count
    End Sub

End Class
