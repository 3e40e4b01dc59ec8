Imports System.Drawing
Imports System.ComponentModel
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlClient

''' <summary>
''' Form that looks up a license by its six-digit key, shows the holder data and its txtCveSnc key,
''' saves an edited key back to AutLicencias, and lists licenses by computer number in grdCdx.
''' Nothing runs until the load handler accepts a key that changes every day.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Variables de clase"
    ''' <summary>
    ''' Each routine sets ConnectionString from strCnnBDAut and opens the connection itself, then
    ''' closes and disposes it at its end, so no connection stays open between events.
    ''' </summary>
    Dim cnnBDAut As New SqlConnection()
    Dim cnnBDCdx As New SqlConnection()

    Dim dapAut As New SqlDataAdapter()
    Dim dasAut As New DataSet()
    Dim cmdAut As New SqlCommand()
    Dim strAut As String
    Dim davAut As New DataView()
    Dim darAut As SqlDataReader
    Dim datAut As New DataTable()

    Dim dapCdx As New SqlDataAdapter()
    Dim dasCdx As New DataSet()
    Dim cmdCdx As New SqlCommand()
    Dim strCdx As String
    Dim strCdxCn As String
    Dim davCdx As New DataView()
    Dim darCdx As SqlDataReader
    Dim datCdx As New DataTable()


    Dim cmdSum As New SqlCommand()
    Dim strSum As String

    Dim strCnnBDAut As String

    Dim strSvrSql As String = "sqlserver.example,1433"
    Dim strPswSie As String = "<password>"

    Dim strPsw As String
    Dim strPsw2 As String

    ''' <summary>
    ''' Set by Leer_Licencia and Exhibe_grid, True only when the lookup returned a row; handlers
    ''' read it right after the call.
    ''' </summary>
    Dim bolExiste As Boolean
    ''' <summary>
    ''' True while Form1_Load runs, so TextChanged lookups and Calcular_Licencias do nothing before
    ''' strCnnBDAut is built.
    ''' </summary>
    Dim bload As Boolean = True

    ''' <summary>
    ''' Filled by Calcular_Licencias; decPorc is the keyed share in percent, rounded to one decimal.
    ''' </summary>
    Dim intLicTot As Integer
    Dim intLicConCve As Integer
    Dim decPorc As Decimal

    Dim strTem As String = ""
    Dim intDia As Integer
    Dim intMes As Integer
    Dim intAno As Integer
    Dim intHora As Integer
    Dim intMinutos As Integer


    Dim intPano As Integer
    Dim strAno As String
    Dim strAnual As String
    Dim strPassword As String
    Dim strLet As String
    Dim strTri As String

    Dim strCompNum As String

    ''' <summary>
    ''' Calcular_strAnual picks a letter from this string by the year's last digit: 0 gives A, 9
    ''' gives J.
    ''' </summary>
    Dim strLetrasKey As String = "ABCDEFGHIJ"
    Dim strLetrasKey2 As String = "XZBRCLMQYD"
#End Region

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bload = True
        Beep()
        Calcular_StrPassword()
        ' The expected key is "Ss" + two-digit year + strAnual + month and day, e.g. "Ss24" +
        ' strAnual + "0515" on 15 May 2024.
        strPassword = "Ss" + Format(Now.Date(), "yy").ToString + strPassword + Format(Now.Date(), "MMdd").ToString

        strPsw = InputBox("Clave de acceso", "Sólo para personal autorizado...")
        If strPsw <> strPassword Then
            Beep()
            MessageBox.Show("Contraseña inválida", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' Exit Sub after Close keeps the connection string unbuilt and skips the rest of the
            ' setup.
            Me.Close()
            Exit Sub
        End If

        ' POOLING=FALSE makes each Close end the server session instead of returning it to a pool.
        strCnnBDAut = "Data Source=" + strSvrSql + ";User ID=sa;Password=" + strPswSie + ";Initial Catalog=BDAut;POOLING=FALSE"
        Inicializar_Clave()
        Inicializar_Campos()
        ' bload drops only after both resets, so the Calcular_Licencias below is the first to
        ' reach the database.
        bload = False

        txtCn.Text = ""
        Calcular_Licencias()

    End Sub


    ''' <summary>
    ''' Dispatch is by button index: 2 clears the form and grid, 4 saves txtCveSnc for the current
    ''' license and then resets. Reordering toolbar buttons changes what each does.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Inicializar_Clave()
                Inicializar_Campos()
                txtCn.Text = ""
                ' Re-queries with @Cn = "aaaaaa", so the grid keeps only rows whose aCn equals
                ' that text.
                Inicializa_grid()
            Case 4
                Actualizar_Licencia()
                Actualizar_Licencia()
                Inicializar_Clave()
                Inicializar_Campos()

        End Select
    End Sub

    ''' <summary>
    ''' Returns to the first step: the license key is editable, the key field is locked, and the
    ''' counters refresh.
    ''' </summary>
    Private Sub Inicializar_Clave()
        txtLicSie.Enabled = True
        txtCveSnc.Enabled = False

        txtLicSie.Text = ""
        Calcular_Licencias()
    End Sub

    Private Sub Inicializar_Campos()
        txtCveSnc.Text = ""
        lblNomFis.Text = ""
        lblNomCom.Text = ""
        lblCn.Text = ""
        lblPos.Text = ""
        lblRem.Text = ""

        ErrorProv.SetError(txtLicSie, "")
        ErrorProv.SetError(txtCn, "")
    End Sub


#Region "Licencia"
    ''' <summary>
    ''' Left-pads with zeros to six digits, e.g. "42" becomes "000042". If that reaches MaxLength,
    ''' TextChanged runs the lookup. Empty text only refocuses.
    ''' </summary>
    Private Sub txtLicSie_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLicSie.KeyDown
        'Presiona tecla Retorno de carro, o flecha hacia abajo para alinear texto
        If Not bload AndAlso (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) Then
            If Len(txtLicSie.Text) = 0 Then txtLicSie.Focus() : Exit Sub
            txtLicSie.Text = StrDup(6 - Len(txtLicSie.Text), "0") & txtLicSie.Text
        End If
    End Sub

    ''' <summary>
    ''' Only digits and control characters reach the text. Enter, Tab and Escape are marked handled,
    ''' but KeyDown still sees Enter.
    ''' </summary>
    Private Sub txtLicSie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLicSie.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fires on reaching MaxLength, whether typed or padded. A hit unlocks txtCveSnc; a miss flags
    ''' the field and keeps focus there.
    ''' </summary>
    Private Sub txtLicSie_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLicSie.TextChanged
        If Not bload AndAlso Len(txtLicSie.Text) = txtLicSie.MaxLength Then
            Leer_Licencia()
            Beep()
            If bolExiste Then
                txtLicSie.Enabled = False
                txtCveSnc.Enabled = True
                txtCveSnc.Focus()
            Else
                ErrorProv.SetError(txtLicSie, "La licencia no existe...")
                txtLicSie.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The stored key is the six digits plus "000000", e.g. "000042000000". Columns are read by
    ''' ordinal: 26 fills txtCveSnc and 3, 4, 7, 9, 10 fill the labels. A null or non-string column
    ''' only blanks its own field. Any other failure is swallowed and leaves bolExiste False, so the
    ''' user sees "La licencia no existe".
    ''' </summary>
    Private Sub Leer_Licencia()
        bolExiste = False
        Inicializar_Campos()

        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()
            strAut = "SELECT * FROM AutLicencias WHERE AutLicencias_Cve = @Cve"
            cmdAut = New SqlCommand(strAut, cnnBDAut)
            cmdAut.Parameters.AddWithValue("@Cve", ValorParam(txtLicSie.Text + "000000"))
            dapAut.SelectCommand = New SqlCommand(strAut, cnnBDAut)
            darAut = cmdAut.ExecuteReader()

            If darAut.HasRows Then
                If darAut.Read Then
                    Try
                        txtCveSnc.Text = darAut.GetString(26).Trim
                    Catch ex As Exception
                        txtCveSnc.Text = ""
                    End Try
                    Try
                        lblNomFis.Text = darAut.GetString(3).Trim
                    Catch ex As Exception
                        lblNomFis.Text = ""
                    End Try
                    Try
                        lblNomCom.Text = darAut.GetString(4).Trim
                    Catch ex As Exception
                        lblNomCom.Text = ""
                    End Try
                    Try
                        lblCn.Text = darAut.GetString(7).Trim
                    Catch ex As Exception
                        lblCn.Text = ""
                    End Try
                    Try
                        lblPos.Text = darAut.GetString(9).Trim
                    Catch ex As Exception
                        lblPos.Text = ""
                    End Try
                    Try
                        lblRem.Text = darAut.GetString(10).Trim
                    Catch ex As Exception
                        lblRem.Text = ""
                    End Try
                    ' Set only after a row was actually read.
                    bolExiste = True
                End If
            End If
        Catch ex As Exception
        Finally
            cmdAut.Dispose()
            dapAut.Dispose()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes txtCveSnc for the same composed key; blank text stores NULL through ValorParam.
    ''' Errors from the UPDATE are swallowed, but Open sits outside the Try, so a connection failure
    ''' reaches the toolbar handler. The Beep sounds whether or not a row changed.
    ''' </summary>
    Private Sub Actualizar_Licencia()
        cnnBDAut.ConnectionString = strCnnBDAut
        cnnBDAut.Open()
        strAut = "UPDATE AutLicencias SET AutLicencias_Snc = @Snc WHERE AutLicencias_Cve = @Cve"
        dapAut.UpdateCommand = New SqlCommand(strAut, cnnBDAut)
        Try
            cmdAut = New SqlCommand(strAut, cnnBDAut)
            cmdAut.Parameters.AddWithValue("@Snc", ValorParam(txtCveSnc.Text))
            cmdAut.Parameters.AddWithValue("@Cve", ValorParam(txtLicSie.Text + "000000"))
            cmdAut.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            cmdAut.Dispose()
        End Try
        Beep()
        cnnBDAut.Close()
        cnnBDAut.Dispose()
    End Sub

    ''' <summary>
    ''' Counts licenses whose AutLicencias_LicPc is '000000', then those of them with a non-empty
    ''' AutLicencias_Snc. A NULL Snc makes NOT (... = '') unknown, so it counts as not keyed.
    ''' </summary>
    Private Sub Calcular_Licencias()
        If bload Then Exit Sub
        cnnBDAut.ConnectionString = strCnnBDAut
        cnnBDAut.Open()

        'Calcula el total de licencias 
        strSum = "SELECT COUNT(AutLicencias_Cve) FROM AutLicencias" + " WHERE AutLicencias_LicPc = " + PreparaStr("000000")
        cmdSum = New SqlCommand(strSum, cnnBDAut)
        Try
            intLicTot = cmdSum.ExecuteScalar
        Catch ex As Exception
            intLicTot = 0
        End Try

        'Calcula el total de licencias con clave de autorización
        strSum = "SELECT COUNT(AutLicencias_Cve) FROM AutLicencias" _
                + " WHERE AutLicencias_LicPc = " + PreparaStr("000000") _
                + " AND NOT SUBSTRING(AutLicencias_Snc,1,1) = ''"
        cmdSum = New SqlCommand(strSum, cnnBDAut)
        Try
            intLicConCve = cmdSum.ExecuteScalar
        Catch ex As Exception
            intLicConCve = 0
        End Try

        lblConLic.Text = Format(intLicConCve, "##0")
        lblTot.Text = Format(intLicTot, "##0")

        Try
            ' Example: 45 keyed of 60 gives 75.0. With intLicTot 0 the Double division yields NaN
            ' or infinity, whose conversion to Decimal throws, so the catch shows 0.0.
            decPorc = ((intLicConCve / intLicTot) * 100)
        Catch ex As Exception
            decPorc = 0
        End Try
        decPorc = Math.Round(decPorc, 1)
        lblPorc.Text = Format(decPorc, "##0.0")

        cnnBDAut.Close()
        cnnBDAut.Dispose()
    End Sub


    ''' <summary>
    ''' Builds a SQL literal: blank gives unquoted NULL, and apostrophes are doubled, so O'Neil
    ''' becomes 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then Return ("NULL")
        strValor = Replace(strValor, "'", "''") 'Reemplaza un apóstrofe como parte de un caracter permitido en el nombre de una persona o empresa
        Return "'" + strValor.Trim + "'"
    End Function

    ''' <summary>
    ''' Blank or whitespace becomes DBNull so the column gets NULL; anything else is passed trimmed.
    ''' </summary>
    Private Function ValorParam(ByVal strValor As String) As Object
        If strValor.Trim = "" Then Return DBNull.Value
        Return strValor.Trim
    End Function

#End Region

#Region "ClaveSNC AutLicencias"
    ''' <summary>
    ''' Records the current date parts in fields. Only intMes and strAno feed Calcular_strAnual,
    ''' whose result becomes strPassword for Form1_Load to wrap.
    ''' </summary>
    Private Sub Calcular_StrPassword()
        strPassword = "NORTIA200000"

        intAno = DateTime.Now.Year
        intMes = DateTime.Now.Month
        intDia = DateTime.Now.Day
        intHora = DateTime.Now.Hour
        intMinutos = DateTime.Now.Minute

        strAno = DateTime.Now.Year.ToString()
        Calcular_strAnual()
        strPassword = strAnual 'Inserta strAnual 

    End Sub


    ''' <summary>
    ''' Quarter code by month, then the year's third digit and a letter chosen by its last digit.
    ''' Example for May 2024: "OJ06", then "2", then last digit 4 gives Mid(strLetrasKey, 5, 1) =
    ''' "E". strAnual is "OJ062E". The +1 is needed because Mid is 1-based.
    ''' </summary>
    Private Sub Calcular_strAnual()
        If intMes <= 3 Then
            strTri = "JM03"
        ElseIf intMes <= 6 Then
            strTri = "OJ06"
        ElseIf intMes <= 9 Then
            strTri = "SO09"
        Else
            strTri = "ED12"
        End If
        intPano = Mid(strAno, 4, 1)
        strLet = Mid(strLetrasKey, intPano + 1, 1)
        strAnual = strTri + Mid(strAno, 3, 1) + strLet
    End Sub

#End Region

#Region "Consulta de licencias por CN"
    ''' <summary>
    ''' Resets strCdx and strCdxCn, then redraws the grid.
    ''' </summary>
    Private Sub Inicializa_grid()
        strCdx = "SELECT * FROM vwConCn WHERE aCn = @Cn"
        strCdxCn = "aaaaaa"
        Exhibe_grid()
    End Sub

    ''' <summary>
    ''' Pads to five digits. Unlike txtLicSie this does not check bload, and empty text sends focus
    ''' back to txtLicSie.
    ''' </summary>
    Private Sub txtCn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCn.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCn.Text) = 0 Then txtLicSie.Focus() : Exit Sub
            'Longitud máxima de Cn
            txtCn.Text = StrDup(5 - Len(txtCn.Text), "0") & txtCn.Text
        End If
    End Sub

    Private Sub txtCn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCn.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' The view is searched by "1-" plus the digits, e.g. "00042" becomes "1-00042".
    ''' </summary>
    Private Sub txtCn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCn.TextChanged
        If Not bload AndAlso Len(txtCn.Text) = txtCn.MaxLength Then
            strCompNum = "1-" & txtCn.Text
            Leer_Licencia2()
            Beep()
            If bolExiste Then
                ErrorProv.SetError(txtCn, "")
            Else
                Beep()
                ErrorProv.SetError(txtCn, "El computer number no existe...")
                txtLicSie.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid first, so a failed search never leaves the previous rows showing.
    ''' Exhibe_grid catches its own errors, so bolExiste here reflects only whether the search
    ''' returned rows.
    ''' </summary>
    Private Sub Leer_Licencia2()
        Inicializa_grid()

        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()
            strCdx = "SELECT * FROM vwConCn WHERE aCn = @Cn"
            strCdxCn = strCompNum.Trim
            Exhibe_grid()

        Catch ex As Exception
        Finally
            cmdAut.Dispose()
            dapAut.Dispose()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Fills a new DataSet each call and binds its default view. It selects the first row only when
    ''' rows exist. On error it shows the message and leaves bolExiste False.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try

            bolExiste = False
            cnnBDCdx.ConnectionString = strCnnBDAut
            cnnBDCdx.Open()
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCdx)
            dapCdx.SelectCommand.Parameters.AddWithValue("@Cn", strCdxCn)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "grdCdx")
            datCdx = dasCdx.Tables.Item("grdCdx")

            If Not dasCdx Is Nothing Then
                davCdx = dasCdx.Tables.Item("grdCdx").DefaultView
                grdCdx.DataSource = davCdx
                ' Rows, not CurrentRowIndex: mono's DataGrid gives row 0 for an empty list too.
                If davCdx.Count > 0 Then
                    bolExiste = True
                    grdCdx.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Highlights the clicked row; -1 means the grid has no current row.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click
        If Not grdCdx.CurrentRowIndex = -1 Then
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Copies aLicSie of the double-clicked row into txtLicSie. If it reaches MaxLength,
    ''' TextChanged runs the license lookup, so a grid row can drive the main search.
    ''' </summary>
    Private Sub grdCdx_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick
        If Not grdCdx.CurrentRowIndex = -1 Then
            grdCdx.Select(grdCdx.CurrentRowIndex)
            txtLicSie.Text = davCdx.Item(grdCdx.CurrentRowIndex)("aLicSie").ToString.Trim
        End If
    End Sub

#End Region

End Class
