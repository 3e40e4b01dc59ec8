''' <summary>
''' Loads the active licences whose aLpc is not "000000" from vwLics into a DataSet, shows them in a
''' DataGrid through a DataView, and narrows that view with a RowFilter built from the filter
''' controls. Load raises bLoad while Inicializar_filtros sets the defaults, so the control handlers
''' do not refresh during startup. After that, each filter change runs Procesa_grid, which rebuilds
''' the filter, recounts lblTot and rebinds the grid. Double-clicking a row, or the Insert button,
''' copies the row's fields into module-level variables and closes the form. The balance button
''' reloads the rows and writes each client's overdue balance from vwCdx into aSal in memory,
''' without sending it back to the database.
''' </summary>
Public Class frmAut_ConsultarLicencias

	'*** Declaraciones. ***
	Dim claExhibeLogo As New claseExhibeLogo
	Dim cnnBDAut As New SqlClient.SqlConnection
	Dim cnnBDCxc As New SqlClient.SqlConnection
	Dim cnnBDOpe As New SqlClient.SqlConnection
	Dim cmdSum As New SqlClient.SqlCommand
	Dim strSum As String

	Dim dapLicencias As New SqlClient.SqlDataAdapter
	Dim dasLicencias As New DataSet
	Dim datLicencias As New DataTable
	Dim cmdLicencias As New SqlClient.SqlCommand
	Dim strLicencias As String
	Dim davLicencias As New DataView
	Dim dapCli As New SqlClient.SqlDataAdapter
	Dim cmdCli As New SqlClient.SqlCommand
	Dim darCli As SqlClient.SqlDataReader
	Dim dasCli As New DataSet
	Dim datCli As New DataTable
	Dim davCli As New DataView
	Dim strCli As String
	Dim intRenglon As Integer = -1
	Dim intCol As Integer = -1
	Dim intColAnt As Integer = -1
	Dim strColSort As String
	Dim strNombreFiscal As String
	Dim strFilCiu, strFilOfi, strFilDias, strFilAct As String
	Dim strFiltro As String
	Dim strFilPer As String
	Dim strFechaG As String
	Dim strFilSal As String
	Dim bolExisteCli As Boolean
	Dim intKont As Integer
	Dim intMax As Integer
	Dim intI As Integer
	Dim strCveCli, strCveLic, strCveLpc, strCveLco As String
	Dim dr1, dr2 As DataRow
	Dim decCar, decAbo, decVenc As Decimal
	Dim frmImpLicencias As New frmAut_ImpReportes
	''' <summary>
	''' True only while Load runs. Setting combo indexes and texts in Inicializar_filtros fires the
	''' change handlers, and this flag stops each of them from refreshing the grid before the data
	''' is loaded.
	''' </summary>
	Dim bLoad As Boolean
	Dim Respuesta As Object

	Private Sub FrmAut_ConsultarLicencias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'*** Exhibe el logo de la aplicación. ***
		claExhibeLogo.clase_ExhibeLogo()
		PicLogo.Image = claExhibeLogo.clase_imgLogo
		modClaveLicencia = ""
		modstrSort = ""
		bLoad = True
		Inicializar_filtros()
		Exhibe_grid()
		Procesa_grid()
		bLoad = False
		Tool_tips()
	End Sub
	Private Sub FrmAut_ConsultarLicencias_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		If davLicencias IsNot Nothing Then davLicencias.Dispose()
	End Sub
	Private Sub grdLicencias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLicencias.Click
		' Selects the whole current row, but only when the view has rows to select.
		If davLicencias.Count > 0 Then
            grdLicencias.Select(grdLicencias.CurrentRowIndex)
        End If
	End Sub
	Private Sub grdLicencias_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLicencias.DoubleClick
		If davLicencias.Count > 0 Then
			Asigna_campos()
            Close()
        End If
	End Sub
	Private Sub grdLicencias_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLicencias.CurrentCellChanged
		If davLicencias.Count > 0 Then
            grdLicencias.Select(grdLicencias.CurrentRowIndex)
        End If
	End Sub
	Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
		' Dispatches on the button's position in the toolbar, so reordering the buttons changes
		' which action each one runs.
		Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
			Case 2  '***Insertar***
				Asigna_campos()
                Close()
            Case 4  '*** Imprimir ***
				modRep = 1
				modPer = cmbPer.SelectedItem
				' The report form receives the current view, so the printout follows the filter
				' and sort on screen.
				modDataView = davLicencias
				frmImpLicencias.ShowDialog()
			Case 6  '*** Exhibir todo ***
				' bLoad is False here, so every reset control fires its handler and the grid
				' refreshes once per control.
				Inicializar_filtros()
            Case 8  '***Calcular saldos***
				Respuesta = MessageBox.Show("Desea calcular el saldo vencido de " & vbCr & "todas las licencias ?" & vbCr & vbCr & "Confirmar...", "Calcular saldos...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
				If Respuesta = vbYes Then
					Cursor.Current = Cursors.WaitCursor
					Exhibe_grid()
					' Exhibe_grid has just replaced the DataSet, so its DefaultView has no filter
					' and its count equals the table's row count. Calcular_Saldos relies on this
					' when it indexes table rows by view position.
					Calcular_Saldos()
					davLicencias = dasLicencias.Tables("AutLicencias").DefaultView
					Procesa_grid()
					Cursor.Current = Cursors.Default
				End If
		End Select
	End Sub

	Private Sub cmbAct_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		If bLoad = False Then
			Procesa_grid()
		End If
	End Sub
	Private Sub txtZon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZon.TextChanged
		If bLoad = False Then
			Procesa_grid()
		End If
	End Sub
	Private Sub txtGpo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGpo.TextChanged
		If bLoad = False Then
			Procesa_grid()
		End If
	End Sub
	Private Sub cmbSigno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSigno.SelectedIndexChanged
		If bLoad = False Then
			Procesa_grid()
		End If
	End Sub
	Private Sub ctxtDias_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtDias.TextChanged
		If bLoad = False Then
			Procesa_grid()
		End If
    End Sub

    Private Sub cmbSignoS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSignoS.SelectedIndexChanged
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub

    Private Sub txtSal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSal.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Normalises the balance to two decimals before filtering, so "1500" becomes
            ' "1500.00", and an empty or non-numeric box "0.00". The balance filter only refreshes
            ' on Enter or Down.
            If Not IsNumeric(txtSal.Text) Then txtSal.Text = "0"
            txtSal.Text = Format(CDec(txtSal.Text), "##0.00")
            Procesa_grid()
        End If
    End Sub

    Private Sub cmbPer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPer.SelectedIndexChanged
		If bLoad = False Then
			Procesa_grid()
		End If
	End Sub
	Private Sub Asigna_campos()
		' CurrentRowIndex indexes the DataView the grid is bound to, so it follows the shown sort
		' and filter. The licence key is trimmed aLic followed by trimmed aLpc, e.g. "12" and
		' "000345" give "12000345".
		modClaveLicencia = davLicencias(grdLicencias.CurrentRowIndex).Item("aLic").ToString.Trim + davLicencias(grdLicencias.CurrentRowIndex).Item("aLpc").ToString.Trim
		modLicCon = davLicencias(grdLicencias.CurrentRowIndex).Item("aLco").ToString
		modNombreEmpresa = davLicencias(grdLicencias.CurrentRowIndex).Item("aNof").ToString.Trim
		modNombreFiscal = davLicencias(grdLicencias.CurrentRowIndex).Item("aNof").ToString.Trim
		modCodigo = davLicencias(grdLicencias.CurrentRowIndex).Item("aCod").ToString()
		modFec = CDate(davLicencias(grdLicencias.CurrentRowIndex).Item("aFec").ToString())
	End Sub
	Private Sub Procesa_grid()
		Ejecuta_Proceso()
		' Rows, not CurrentRowIndex: mono's DataGrid gives row 0 for an empty list, fails when an
		' empty grid takes the focus, and no longer moves its current row once bound to an empty
		' list, so an empty list is never bound and the empty grid is disabled.
		grdLicencias.DataSource = Nothing
		grdLicencias.Enabled = davLicencias.Count > 0
		If davLicencias.Count > 0 Then
			grdLicencias.DataSource = davLicencias
            grdLicencias.Select(0)
        End If
	End Sub
	Private Sub Ejecuta_Proceso()
		Asigna_Filtros()
		Asigna_strFiltro()
		' With no rows loaded, the RowFilter and lblTot are left as they were.
		If datLicencias.Rows.Count <> 0 Then
			davLicencias.RowFilter = strFiltro
            ' Counts the table with the same expression as the view, so the label matches the
            ' number of rows the grid shows.
            lblTot.Text = Format(datLicencias.Compute("COUNT(aLic)", strFiltro), "######")
		End If
	End Sub
    Private Sub Asigna_Filtros()
        ' LIKE with a trailing * makes this a prefix match. A zone of "N" gives "(aZon LIKE
        ' 'N*')".
        strFilCiu = "(aZon LIKE " + PreparaStr(txtZon.Text + "*") & ")"
        strFilOfi = "(aGpo LIKE " + PreparaStr(txtGpo.Text + "*") & ")"
        If Len(ctxtDias.Text) = 0 Then
            ctxtDias.Text = "0"
        End If
        ' The selected item supplies the comparison operator. With ">" and "30" this gives "(aDia
        ' > '30')". An empty days box is first set to "0".
        strFilDias = "(aDia " & cmbSigno.SelectedItem & " " & PreparaStr(ctxtDias.Text) & ")"
        ' Compares aPer with the combo's index as text. Index 5 means all periods and is never
        ' added to the filter.
        strFilPer = "(aPer = " + PreparaStr(cmbPer.SelectedIndex.ToString) & ")"
        ' A balance box that is not a number filters as 0.00, as Enter leaves it.
        If Not IsNumeric(txtSal.Text) Then txtSal.Text = "0.00"
        strFilSal = "(aSal " & cmbSignoS.SelectedItem & " " & PreparaStr(txtSal.Text) & ")"
        strFilAct = "(aSta = " + PreparaStr("1") & ")"
    End Sub
	''' <summary>
	''' Joins the active parts with AND. Index 0 of either sign combo means that comparison is not
	''' used, and the status part is always included. With "&gt;" 30 days and zone "N", the result
	''' is "(aDia &gt; '30') AND (aSta = '1') AND (aZon LIKE 'N*')".
	''' </summary>
	Private Sub Asigna_strFiltro()
        strFiltro = ""
        If cmbSigno.SelectedIndex > 0 Then
            strFiltro = strFilDias
        End If

        If cmbSignoS.SelectedIndex > 0 Then
            If strFiltro = "" Then
                strFiltro = strFilSal
            Else
                strFiltro = strFiltro + " AND " + strFilSal
            End If
        End If

        If strFiltro = "" Then
            strFiltro = strFilAct
        Else
            strFiltro = strFiltro + " AND " + strFilAct
        End If

        If txtZon.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilCiu
            Else
                strFiltro = strFiltro + " AND " + strFilCiu
            End If
        End If

        If txtGpo.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilOfi
            Else
                strFiltro = strFiltro + " AND " + strFilOfi
            End If
        End If

        ' Index 5 of cmbPer means all periods, so only other selections restrict aPer.
        If cmbPer.SelectedIndex <> 5 Then
            If strFiltro = "" Then
                strFiltro = strFilPer
            Else
                strFiltro = strFiltro + " AND " + strFilPer
            End If
        End If
    End Sub
	Private Sub Exhibe_grid()
        Dim exc As Exception

        Try
            'Conectar a la BD.....
            cnnBDAut.ConnectionString = modstrCnnBDAUT
            cnnBDAut.Open()
            'Definir los comandos e instanciar el conjunto de datos....
            strLicencias = "SELECT * FROM vwLics " & _
             " WHERE aSta = " + PreparaStr("1") & _
             " AND aLpc <> " + PreparaStr("000000")
            dapLicencias = New SqlClient.SqlDataAdapter(strLicencias, cnnBDAut)
            dasLicencias = New DataSet
            'Llenar el conjunto de datos....
            dapLicencias.Fill(dasLicencias, "AutLicencias")
            datLicencias = dasLicencias.Tables("AutLicencias")
            'Exhibir la tabla en el grid....
            If dasLicencias IsNot Nothing Then
                ' The grid is bound to the table here, then Procesa_grid rebinds it to the
                ' filtered view.
                grdLicencias.DataSource = dasLicencias.Tables("AutLicencias")
                davLicencias = dasLicencias.Tables("AutLicencias").DefaultView
                If davLicencias.Count > 0 Then
                    grdLicencias.Select(0)
                End If
            End If
        Catch exc
            ' Reports the failure through the VB Err object and leaves the previously loaded table
            ' in place.
            MessageBox.Show("Error al exhibir grid:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'Liberar recursos....
            dapLicencias.Dispose()
            dasLicencias.Dispose()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub
	Private Sub Inicializar_filtros()
        ' These defaults mean: all periods, no zone or group prefix, no day or balance comparison.
        cmbPer.SelectedIndex = 5
		txtZon.Text = ""
		txtGpo.Text = ""
		cmbSigno.SelectedIndex = 0
		ctxtDias.Text = 0
        cmbSignoS.SelectedIndex = 0
        txtSal.Text = "0.00"
    End Sub
	''' <summary>
	''' Quotes a value for SQL and RowFilter text. A blank value becomes the bare word NULL.
	''' Otherwise single quotes are doubled and the value is trimmed, e.g. "O'Hara " becomes
	''' "'O''Hara'".
	''' </summary>
	Private Function PreparaStr(ByVal strValor As String) As String
		If strValor.Trim = "" Then
			Return "NULL"
		Else
			strValor = Replace(strValor, "'", "''")
			Return "'" & strValor.Trim & "'"
		End If
    End Function
	''' <summary>
	''' A blank value becomes DBNull, so the parameter sends SQL NULL, and "aCli = NULL" matches no
	''' row.
	''' </summary>
	Private Function ValorParam(ByVal strValor As String) As Object
		If strValor.Trim = "" Then
			Return DBNull.Value
		Else
			Return strValor.Trim
		End If
	End Function
	Private Sub Tool_tips()
        ToolTip2.SetToolTip(grdLicencias, "Doble click en registro para insertar" & vbCr & "Click en columna para ordenar")
    End Sub
	''' <summary>
	''' Opens both connections once for the whole loop and closes them after it. The overdue figure
	''' is computed only for licences whose client exists in OpeCli.
	''' </summary>
	Private Sub Calcular_Saldos()
		intMax = davLicencias.Count
		Parametros_ProgressBar()
		cnnBDOpe.ConnectionString = modstrCnnBDOpe
		cnnBDOpe.Open()
		cnnBDCxc.ConnectionString = modstrCnnBDCxc
		cnnBDCxc.Open()
		' Today's date as eight-digit year-month-day text, compared against the vwCdx date
		' columns.
		strFechaG = Format(Today.Date, "yyyyMMdd")
		For intI = 0 To davLicencias.Count - 1
			'*** Barra de progreso ***
			PBar1.PerformStep()
			Try
				'** Obtiene los datos de la Licencia
				dr1 = dasLicencias.Tables("AutLicencias").Rows(intI)
				Try
					' Fields are read late-bound. A DBNull value has no Trim, so the call throws
					' and the key falls back to "0" or "".
					strCveLic = dr1("aLic").Trim
				Catch exc1 As Exception
					strCveLic = "0"
				End Try
				Try
					strCveLpc = dr1("aLpc").Trim
				Catch exc2 As Exception
					strCveLpc = ""
				End Try
				Try
					strCveLco = dr1("aLco").Trim
				Catch exc3 As Exception
					strCveLco = ""
				End Try
			Catch exc4 As Exception
				MessageBox.Show(exc4.Message)
			End Try
			'** Arma la clave del cliente
			strCveCli = Mid(strCveLco, 2, 5)
			leer_Cli()
			'*** Calcula el saldo vencido -----------------------------------
			If bolExisteCli = True Then
				Calcular_SaldoVencido()
				dr1.Item("aSal") = decVenc
			End If
		Next
		cnnBDOpe.Close()
		cnnBDOpe.Dispose()
		cnnBDCxc.Close()
		cnnBDCxc.Dispose()
		PBar1.Visible = False
        Beep()
    End Sub
    Private Sub Calcular_SaldoVencido()
        'Saldo de cargo
        strSum = "SELECT SUM(aDeb) FROM vwCdx WHERE aCli = @Cli AND aVen < @Fec"
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxc)
        cmdSum.Parameters.AddWithValue("@Cli", ValorParam(strCveCli))
        cmdSum.Parameters.AddWithValue("@Fec", ValorParam(strFechaG))
        Try
            ' SUM over no rows returns NULL. CDec of DBNull throws, so a client with no charges
            ' gets 0.
            decCar = CDec(cmdSum.ExecuteScalar())
        Catch ex As Exception
            decCar = 0.00
        End Try
        'Saldo de Abonos
        strSum = "SELECT SUM(aHab) FROM vwCdx WHERE aCli = @Cli AND aFec <= @Fec"
        cmdSum = New SqlClient.SqlCommand(strSum, cnnBDCxc)
        cmdSum.Parameters.AddWithValue("@Cli", ValorParam(strCveCli))
        cmdSum.Parameters.AddWithValue("@Fec", ValorParam(strFechaG))
        Try
            decAbo = CDec(cmdSum.ExecuteScalar())
        Catch ex As Exception
            decAbo = 0.00
        End Try
        ' Charges of 1500 and credits of 400 give 1100. Credits of 1800 would give -300, which is
        ' clamped to 0, so overpayment never shows as a negative balance.
        decVenc = decCar - decAbo
        If decVenc < 0 Then
            decVenc = 0
        End If
    End Sub
	''' <summary>
	''' Only checks that a client with this key exists in OpeCli. No column of the row is read.
	''' </summary>
	Private Sub leer_Cli()
        Try
            bolExisteCli = False
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = @Cve"
            cmdCli = New SqlClient.SqlCommand(strCli, cnnBDOpe)
            cmdCli.Parameters.AddWithValue("@Cve", ValorParam(strCveCli))
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpe)
            'Leer los datos del Cliente....
            darCli = cmdCli.ExecuteReader
            If darCli.HasRows Then
                If darCli.Read Then
                    bolExisteCli = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally
            'Liberar recursos ......
            cmdCli.Dispose()
            dapCli.Dispose()
            ' Closes the reader so the next command on the shared cnnBDOpe connection can run in
            ' the next loop pass.
            darCli.Close()
        End Try
    End Sub
    Private Sub Parametros_ProgressBar()
        'Visible de la barra de progreso...
        PBar1.Visible = True
        'Establecer los valores mínimo y máximo
        PBar1.Minimum = 0
        ' One step per licence row, matching the one PerformStep call per loop pass.
        PBar1.Maximum = intMax
        'Inicializa el valor de la barra...
        PBar1.Value = 0
        'Establece el tamaño de los incrementos
        PBar1.Step = 1
    End Sub

End Class
