' Lets the user pick which licensed company to work with, from the rows of the SegLicencias table,
' and hands the choice back through the module variables modClaveLicencia, modNombreEmpresa and
' modCodigo. On load, Exhibe_grid fills and binds the grid and the row count then decides the
' path. With no rows the form flags modError and closes, and with exactly one it takes that row
' and closes before the user sees it. Otherwise the user chooses a row by double-clicking it or
' pressing Aceptar, and both paths run Asigna_campos on the grid's current row before closing.
Option Explicit On 

Imports System.Data.SqlClient

Public Class frmSS_AutorizarEmpresa

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

    Private claExhibeLogo As New claseExhibeLogo
    Private cnnBDSeg As New SqlConnection
    Private dapLicencias As SqlDataAdapter
    Private dasLicencias As DataSet
    Private cmdLicencias As SqlCommand
    Private strLicencias As String
    Private davLicencias As DataView
    Private windir As String
    Private intMensaje As Integer
    ''' <summary>
    ''' Row and column trackers for Orden_grid, where -1 means nothing has been clicked yet.
    ''' </summary>
    Private intRenglon As Integer = -1
    Private intCol As Integer = -1
    Private intColAnt As Integer = -1
    Private strColSort As String
    Private strLicenciaTemporal As LicenciaTemporal

    Private strLicencia As String

    Private Sub frmSS_AutorizarEmpresa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        windir = System.Environment.GetEnvironmentVariable("windir")
        Call claExhibeLogo.clase_ExhibeLogo()
        ' Cleared first so the license key holds only what this form assigns.
        modClaveLicencia = ""
        Call Exhibe_grid()
        ' The row count picks the path: zero is an error, one is chosen without asking, and two or
        ' more wait for the user.
        If davLicencias Is Nothing OrElse davLicencias.Count <= 0 Then
            intMensaje = 3
            Call Exhibe_mensaje()
            modError = True
            ' Disabled so that the closing dialog gives the empty grid no focus (mono's DataGrid fails).
            grdLicencias.Enabled = False
            Me.Close()
            Exit Sub
        ElseIf davLicencias.Count = 1 Then
            Call Asigna_campos()
            modError = False
            Me.Close()
            Exit Sub
        End If
        modError = False
        Call Tool_tips()
        modStrSort = ""
        btnAceptar.Focus()
    End Sub
    ''' <summary>
    ''' Also bound to DoubleClick, so a double-click updates the sort state here before
    ''' grdLicencias_DoubleClick takes the row.
    ''' </summary>
    Private Sub grdLicencias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLicencias.DoubleClick, grdLicencias.Click
        Call Orden_grid()
    End Sub
    Private Sub grdLicencias_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLicencias.DoubleClick
        If Not grdLicencias.CurrentRowIndex = -1 Then
            Call Asigna_campos()
            Me.Close()
        End If
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Call Asigna_campos()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies three columns of the grid's current row through the view into the module variables
    ''' the caller reads. That index must be a valid row, not -1.
    ''' </summary>
    Private Sub Asigna_campos()
        If Not dasLicencias Is Nothing Then
            modClaveLicencia = davLicencias.Item(grdLicencias.CurrentRowIndex).Row("SegLicencias_ClaveLicencia").ToString
            modNombreEmpresa = davLicencias.Item(grdLicencias.CurrentRowIndex).Row("SegLicencias_NombreFiscal").ToString
            modCodigo = davLicencias.Item(grdLicencias.CurrentRowIndex).Row("SegLicencias_Codigo").ToString
        End If
    End Sub
    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(Me.grdLicencias, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub
    ''' <summary>
    ''' intMensaje picks the text, and any code other than 1 to 3 shows nothing.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                MessageBox.Show("Campo sin información", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("No se permite doble click", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case 3
                MessageBox.Show("No hay empresas dadas de alta en el sistema ", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Select
    End Sub
    ''' <summary>
    ''' Tracks the sort direction of header clicks. A header with no direction yet, or a different
    ''' header, starts at Asc, and clicking the same header again toggles it. For example, column 2
    ''' then column 2 gives Asc then Desc, and column 0 after that gives Asc.
    ''' </summary>
    Private Sub Orden_grid()
        Dim pnt As System.Drawing.Point
        Dim hti As DataGrid.HitTestInfo

        pnt = grdLicencias.PointToClient(Cursor.Position)
        hti = grdLicencias.HitTest(pnt)

        If hti.Type = DataGrid.HitTestType.ColumnHeader Then
            intColAnt = intCol
            intCol = hti.Column
            ' An unset String compares equal to "", so the first header click lands here.
            If strColSort = "" Then
                strColSort = "Asc"
            ElseIf intColAnt = intCol Then
                If strColSort = "Desc" Then
                    strColSort = "Asc"
                Else
                    strColSort = "Desc"
                End If
            Else
                strColSort = "Asc"
            End If
        End If
        ' Runs on every click, including clicks outside a header, so the next header comparison
        ' uses the last column clicked.
        intCol = hti.Column
        intRenglon = grdLicencias.CurrentRowIndex
        If Not intRenglon = -1 Then
            grdLicencias.Select(intRenglon)
        End If


    End Sub
    Private Sub Exhibe_grid()
        Dim exc As Exception
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            ' Loads every license row with no filter, so the view count in the Load handler is the
            ' table's full row count.
            strLicencias = "SELECT * FROM SegLicencias "
            dapLicencias = New SqlDataAdapter(strLicencias, cnnBDSeg)

            dasLicencias = New DataSet
            dapLicencias.Fill(dasLicencias, "SegLicencias")
            If Not dasLicencias Is Nothing Then
                grdLicencias.DataSource = dasLicencias.Tables.Item("SegLicencias")
                davLicencias = dasLicencias.Tables.Item("SegLicencias").DefaultView
                Call Asigna_campos()
                If Not grdLicencias.CurrentRowIndex = -1 Then
                    grdLicencias.Select(0)
                End If

            End If
        Catch exc
            MessageBox.Show("Error al exhibir grid:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dapLicencias Is Nothing Then
                dapLicencias.Dispose()
            End If
            If Not dasLicencias Is Nothing Then
                dasLicencias.Dispose()
            End If
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
    End Sub

End Class
