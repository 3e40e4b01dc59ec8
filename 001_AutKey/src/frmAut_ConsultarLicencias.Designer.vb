Partial Class frmAut_ConsultarLicencias
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
	Friend WithEvents grdLicencias As System.Windows.Forms.DataGrid
	Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
	Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
	Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
	Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents Insertar As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
	Friend WithEvents Clave As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents Status As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents Vigencia As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents NombreFiscal As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents NombreComercial As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents Zona As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents Grupo As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents CompNumber As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents FecCompra As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents Pos As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents Remotos As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents NumAut As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents NumSta As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents LicPc As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents LicCon As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents Dias As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents grpFiltros As System.Windows.Forms.GroupBox
	Friend WithEvents txtZon As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents cmbSigno As System.Windows.Forms.ComboBox
	Friend WithEvents ctxtDias As ControlTextBoxEntero.clase_TextBoxEntero
	Friend WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents Conexion As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents txtGpo As System.Windows.Forms.TextBox
	Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ExhibirTodo As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
	Friend WithEvents XClave As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents xVigencia As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents xDias As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents xNomFis As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents xNomCom As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents xLicPc As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents xLicCon As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents xCiudad As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents xOfi As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents lblTot As System.Windows.Forms.Label
	Friend WithEvents Periodo As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents cmbPer As System.Windows.Forms.ComboBox
	Friend WithEvents Sta As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents Calcular As System.Windows.Forms.ToolBarButton
	Friend WithEvents Saldo As AutKey.DataGridTextBoxColumnNoActiveCell
	Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents txtSal As System.Windows.Forms.TextBox
	Friend WithEvents cmbSignoS As System.Windows.Forms.ComboBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAut_ConsultarLicencias))
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.grdLicencias = New System.Windows.Forms.DataGrid
		Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
		Me.PicLogo = New System.Windows.Forms.PictureBox
		Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
		Me.grpFiltros = New System.Windows.Forms.GroupBox
		Me.txtSal = New System.Windows.Forms.TextBox
		Me.cmbSignoS = New System.Windows.Forms.ComboBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtGpo = New System.Windows.Forms.TextBox
		Me.txtZon = New System.Windows.Forms.TextBox
		Me.cmbSigno = New System.Windows.Forms.ComboBox
		Me.ctxtDias = New ControlTextBoxEntero.clase_TextBoxEntero
		Me.Label33 = New System.Windows.Forms.Label
		Me.lblTot = New System.Windows.Forms.Label
		Me.tbaPrincipal = New System.Windows.Forms.ToolBar
		Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
		Me.Insertar = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
		Me.Imprimir = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
		Me.ExhibirTodo = New System.Windows.Forms.ToolBarButton
		Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
		Me.Calcular = New System.Windows.Forms.ToolBarButton
		Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.cmbPer = New System.Windows.Forms.ComboBox
		Me.PBar1 = New System.Windows.Forms.ProgressBar
		Me.Sta = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.XClave = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.xLicPc = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.xLicCon = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.xVigencia = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.xDias = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.Saldo = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.xNomFis = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.xNomCom = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.xCiudad = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.xOfi = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.Periodo = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.Dias = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.LicPc = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.LicCon = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.Conexion = New AutKey.DataGridTextBoxColumnNoActiveCell
		Me.GroupBox1.SuspendLayout()
		CType(Me.grdLicencias, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpFiltros.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.grdLicencias)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 24)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(980, 576)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		'
		'grdLicencias
		'
		Me.grdLicencias.CaptionForeColor = System.Drawing.Color.White
		Me.grdLicencias.DataMember = ""
		Me.grdLicencias.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdLicencias.Location = New System.Drawing.Point(8, 16)
		Me.grdLicencias.Name = "grdLicencias"
		Me.grdLicencias.ReadOnly = True
		Me.grdLicencias.Size = New System.Drawing.Size(966, 554)
		Me.grdLicencias.TabIndex = 1
		Me.grdLicencias.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
		'
		'DataGridTableStyle1
		'
		Me.DataGridTableStyle1.DataGrid = Me.grdLicencias
		Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Sta, Me.XClave, Me.xLicPc, Me.xLicCon, Me.xVigencia, Me.xDias, Me.Saldo, Me.xNomFis, Me.xNomCom, Me.xCiudad, Me.xOfi, Me.Periodo})
		Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.DataGridTableStyle1.MappingName = "AutLicencias"
		'
		'PicLogo
		'
		Me.PicLogo.Location = New System.Drawing.Point(8, 622)
		Me.PicLogo.Name = "PicLogo"
		Me.PicLogo.Size = New System.Drawing.Size(96, 32)
		Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
		Me.PicLogo.TabIndex = 48
		Me.PicLogo.TabStop = False
		'
		'grpFiltros
		'
		Me.grpFiltros.Controls.Add(Me.txtSal)
		Me.grpFiltros.Controls.Add(Me.cmbSignoS)
		Me.grpFiltros.Controls.Add(Me.Label4)
		Me.grpFiltros.Controls.Add(Me.Label3)
		Me.grpFiltros.Controls.Add(Me.Label2)
		Me.grpFiltros.Controls.Add(Me.txtGpo)
		Me.grpFiltros.Controls.Add(Me.txtZon)
		Me.grpFiltros.Controls.Add(Me.cmbSigno)
		Me.grpFiltros.Controls.Add(Me.ctxtDias)
		Me.grpFiltros.Controls.Add(Me.Label33)
		Me.grpFiltros.Location = New System.Drawing.Point(735, 606)
		Me.grpFiltros.Name = "grpFiltros"
		Me.grpFiltros.Size = New System.Drawing.Size(254, 48)
		Me.grpFiltros.TabIndex = 54
		Me.grpFiltros.TabStop = False
		Me.ToolTip2.SetToolTip(Me.grpFiltros, "Filtros")
		'
		'txtSal
		'
		Me.txtSal.Location = New System.Drawing.Point(192, 25)
		Me.txtSal.Name = "txtSal"
		Me.txtSal.Size = New System.Drawing.Size(56, 20)
		Me.txtSal.TabIndex = 151
		Me.txtSal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip2.SetToolTip(Me.txtSal, "Saldo")
		'
		'cmbSignoS
		'
		Me.cmbSignoS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSignoS.ItemHeight = 13
		Me.cmbSignoS.Items.AddRange(New Object() {"", ">=", ">", "<", "=", "<="})
		Me.cmbSignoS.Location = New System.Drawing.Point(152, 24)
		Me.cmbSignoS.Name = "cmbSignoS"
		Me.cmbSignoS.Size = New System.Drawing.Size(40, 21)
		Me.cmbSignoS.TabIndex = 150
		Me.ToolTip2.SetToolTip(Me.cmbSignoS, "Signo")
		'
		'Label4
		'
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label4.Location = New System.Drawing.Point(152, 8)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(96, 16)
		Me.Label4.TabIndex = 149
		Me.Label4.Text = "Saldo"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip2.SetToolTip(Me.Label4, "Saldos")
		'
		'Label3
		'
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label3.Location = New System.Drawing.Point(40, 8)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(32, 16)
		Me.Label3.TabIndex = 59
		Me.Label3.Text = "Ofi"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip2.SetToolTip(Me.Label3, "Oficina")
		'
		'Label2
		'
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label2.Location = New System.Drawing.Point(8, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(32, 16)
		Me.Label2.TabIndex = 58
		Me.Label2.Text = "Ciud"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip2.SetToolTip(Me.Label2, "Ciudad")
		'
		'txtGpo
		'
		Me.txtGpo.Location = New System.Drawing.Point(40, 24)
		Me.txtGpo.Name = "txtGpo"
		Me.txtGpo.Size = New System.Drawing.Size(32, 20)
		Me.txtGpo.TabIndex = 57
		Me.ToolTip2.SetToolTip(Me.txtGpo, "Oficina")
		'
		'txtZon
		'
		Me.txtZon.Location = New System.Drawing.Point(8, 24)
		Me.txtZon.Name = "txtZon"
		Me.txtZon.Size = New System.Drawing.Size(32, 20)
		Me.txtZon.TabIndex = 56
		Me.ToolTip2.SetToolTip(Me.txtZon, "Ciudad")
		'
		'cmbSigno
		'
		Me.cmbSigno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSigno.ItemHeight = 13
		Me.cmbSigno.Items.AddRange(New Object() {"", ">=", ">", "<", "=", "<="})
		Me.cmbSigno.Location = New System.Drawing.Point(80, 24)
		Me.cmbSigno.Name = "cmbSigno"
		Me.cmbSigno.Size = New System.Drawing.Size(40, 21)
		Me.cmbSigno.TabIndex = 143
		Me.ToolTip2.SetToolTip(Me.cmbSigno, "Signo")
		'
		'ctxtDias
		'
		Me.ctxtDias.Location = New System.Drawing.Point(120, 24)
		Me.ctxtDias.MaxLength = 8
		Me.ctxtDias.Name = "ctxtDias"
		Me.ctxtDias.Size = New System.Drawing.Size(32, 20)
		Me.ctxtDias.TabIndex = 148
		Me.ctxtDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip2.SetToolTip(Me.ctxtDias, "Dias")
		'
		'Label33
		'
		Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label33.Location = New System.Drawing.Point(80, 8)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(72, 16)
		Me.Label33.TabIndex = 145
		Me.Label33.Text = "Dias"
		Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip2.SetToolTip(Me.Label33, "Dias")
		'
		'lblTot
		'
		Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTot.Location = New System.Drawing.Point(16, 601)
		Me.lblTot.Name = "lblTot"
		Me.lblTot.Size = New System.Drawing.Size(40, 16)
		Me.lblTot.TabIndex = 56
		Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip2.SetToolTip(Me.lblTot, "Licencias")
		'
		'tbaPrincipal
		'
		Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.ToolBarButton1, Me.Insertar, Me.ToolBarButton3, Me.Imprimir, Me.ToolBarButton2, Me.ExhibirTodo, Me.ToolBarButton5, Me.Calcular})
		Me.tbaPrincipal.DropDownArrows = True
		Me.tbaPrincipal.ImageList = Me.imlToolBar
		Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
		Me.tbaPrincipal.Name = "tbaPrincipal"
		Me.tbaPrincipal.ShowToolTips = True
		Me.tbaPrincipal.Size = New System.Drawing.Size(1000, 28)
		Me.tbaPrincipal.TabIndex = 52
		'
		'ToolBarButton4
		'
		Me.ToolBarButton4.Name = "ToolBarButton4"
		Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ToolBarButton1
		'
		Me.ToolBarButton1.Name = "ToolBarButton1"
		Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'Insertar
		'
		Me.Insertar.ImageIndex = 0
		Me.Insertar.Name = "Insertar"
		Me.Insertar.ToolTipText = "Insertar"
		'
		'ToolBarButton3
		'
		Me.ToolBarButton3.Name = "ToolBarButton3"
		Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'Imprimir
		'
		Me.Imprimir.ImageIndex = 1
		Me.Imprimir.Name = "Imprimir"
		Me.Imprimir.ToolTipText = "Imprimir"
		'
		'ToolBarButton2
		'
		Me.ToolBarButton2.Name = "ToolBarButton2"
		Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ExhibirTodo
		'
		Me.ExhibirTodo.ImageIndex = 2
		Me.ExhibirTodo.Name = "ExhibirTodo"
		Me.ExhibirTodo.ToolTipText = "Exhibir Todo"
		'
		'ToolBarButton5
		'
		Me.ToolBarButton5.Name = "ToolBarButton5"
		Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'Calcular
		'
		Me.Calcular.ImageIndex = 3
		Me.Calcular.Name = "Calcular"
		Me.Calcular.ToolTipText = "Calcular saldo vencido"
		'
		'imlToolBar
		'
		Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
		Me.imlToolBar.Images.SetKeyName(0, "")
		Me.imlToolBar.Images.SetKeyName(1, "")
		Me.imlToolBar.Images.SetKeyName(2, "")
		Me.imlToolBar.Images.SetKeyName(3, "JSsetup.ico")
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.Label1)
		Me.GroupBox2.Controls.Add(Me.cmbPer)
		Me.GroupBox2.Location = New System.Drawing.Point(617, 606)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(112, 48)
		Me.GroupBox2.TabIndex = 57
		Me.GroupBox2.TabStop = False
		'
		'Label1
		'
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(96, 16)
		Me.Label1.TabIndex = 146
		Me.Label1.Text = "Grupo"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cmbPer
		'
		Me.cmbPer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbPer.Items.AddRange(New Object() {"No autorizado", "Mensual", "Bimestral", "Trimestral", "Especial", "Todos"})
		Me.cmbPer.Location = New System.Drawing.Point(8, 24)
		Me.cmbPer.Name = "cmbPer"
		Me.cmbPer.Size = New System.Drawing.Size(96, 21)
		Me.cmbPer.TabIndex = 8
		'
		'PBar1
		'
		Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.PBar1.Location = New System.Drawing.Point(0, 655)
		Me.PBar1.Name = "PBar1"
		Me.PBar1.Size = New System.Drawing.Size(1000, 16)
		Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
		Me.PBar1.TabIndex = 135
		Me.PBar1.Visible = False
		'
		'Sta
		'
		Me.Sta.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.Sta.Format = ""
		Me.Sta.FormatInfo = Nothing
		Me.Sta.HeaderText = "S"
		Me.Sta.MappingName = "aSta"
		Me.Sta.NullText = ""
		Me.Sta.Width = 30
		'
		'XClave
		'
		Me.XClave.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.XClave.Format = ""
		Me.XClave.FormatInfo = Nothing
		Me.XClave.HeaderText = "Clave"
		Me.XClave.MappingName = "aLic"
		Me.XClave.NullText = ""
		Me.XClave.ReadOnly = True
		Me.XClave.Width = 50
		'
		'xLicPc
		'
		Me.xLicPc.Format = ""
		Me.xLicPc.FormatInfo = Nothing
		Me.xLicPc.HeaderText = "LicPc"
		Me.xLicPc.MappingName = "aLpc"
		Me.xLicPc.NullText = ""
		Me.xLicPc.ReadOnly = True
		Me.xLicPc.Width = 50
		'
		'xLicCon
		'
		Me.xLicCon.Format = ""
		Me.xLicCon.FormatInfo = Nothing
		Me.xLicCon.HeaderText = "LicCon"
		Me.xLicCon.MappingName = "aLco"
		Me.xLicCon.NullText = ""
		Me.xLicCon.ReadOnly = True
		Me.xLicCon.Width = 50
		'
		'xVigencia
		'
		Me.xVigencia.Format = ""
		Me.xVigencia.FormatInfo = Nothing
		Me.xVigencia.HeaderText = "Fecha"
		Me.xVigencia.MappingName = "aFec"
		Me.xVigencia.NullText = ""
		Me.xVigencia.ReadOnly = True
		Me.xVigencia.Width = 65
		'
		'xDias
		'
		Me.xDias.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		Me.xDias.Format = ""
		Me.xDias.FormatInfo = Nothing
		Me.xDias.HeaderText = "Dias ."
		Me.xDias.MappingName = "aDia"
		Me.xDias.NullText = ""
		Me.xDias.ReadOnly = True
		Me.xDias.Width = 44
		'
		'Saldo
		'
		Me.Saldo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		Me.Saldo.Format = "#,##0.00"
		Me.Saldo.FormatInfo = Nothing
		Me.Saldo.HeaderText = "Saldo  ."
		Me.Saldo.MappingName = "aSal"
		Me.Saldo.NullText = ""
		Me.Saldo.ReadOnly = True
		Me.Saldo.Width = 75
		'
		'xNomFis
		'
		Me.xNomFis.Format = ""
		Me.xNomFis.FormatInfo = Nothing
		Me.xNomFis.HeaderText = "        Nombre Fiscal"
		Me.xNomFis.MappingName = "aNof"
		Me.xNomFis.NullText = ""
		Me.xNomFis.ReadOnly = True
		Me.xNomFis.Width = 250
		'
		'xNomCom
		'
		Me.xNomCom.Format = ""
		Me.xNomCom.FormatInfo = Nothing
		Me.xNomCom.HeaderText = "           Nombre Comercial"
		Me.xNomCom.MappingName = "aNoc"
		Me.xNomCom.NullText = ""
		Me.xNomCom.ReadOnly = True
		Me.xNomCom.Width = 180
		'
		'xCiudad
		'
		Me.xCiudad.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.xCiudad.Format = ""
		Me.xCiudad.FormatInfo = Nothing
		Me.xCiudad.HeaderText = "Ciud"
		Me.xCiudad.MappingName = "aZon"
		Me.xCiudad.NullText = ""
		Me.xCiudad.ReadOnly = True
		Me.xCiudad.Width = 40
		'
		'xOfi
		'
		Me.xOfi.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.xOfi.Format = ""
		Me.xOfi.FormatInfo = Nothing
		Me.xOfi.HeaderText = "Ofi"
		Me.xOfi.MappingName = "aGpo"
		Me.xOfi.NullText = ""
		Me.xOfi.ReadOnly = True
		Me.xOfi.Width = 40
		'
		'Periodo
		'
		Me.Periodo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.Periodo.Format = ""
		Me.Periodo.FormatInfo = Nothing
		Me.Periodo.HeaderText = "Per"
		Me.Periodo.MappingName = "aPer"
		Me.Periodo.NullText = ""
		Me.Periodo.ReadOnly = True
		Me.Periodo.Width = 35
		'
		'Dias
		'
		Me.Dias.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		Me.Dias.Format = ""
		Me.Dias.FormatInfo = Nothing
		Me.Dias.HeaderText = " Dias ."
		Me.Dias.MappingName = "aDia"
		Me.Dias.NullText = ""
		Me.Dias.ReadOnly = True
		Me.Dias.Width = 44
		'
		'LicPc
		'
		Me.LicPc.Format = ""
		Me.LicPc.FormatInfo = Nothing
		Me.LicPc.HeaderText = " LicPc"
		Me.LicPc.MappingName = "aLpc"
		Me.LicPc.NullText = ""
		Me.LicPc.ReadOnly = True
		Me.LicPc.Width = 50
		'
		'LicCon
		'
		Me.LicCon.Format = ""
		Me.LicCon.FormatInfo = Nothing
		Me.LicCon.HeaderText = " LicCon"
		Me.LicCon.MappingName = "aLco"
		Me.LicCon.NullText = ""
		Me.LicCon.ReadOnly = True
		Me.LicCon.Width = 50
		'
		'Conexion
		'
		Me.Conexion.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.Conexion.Format = ""
		Me.Conexion.FormatInfo = Nothing
		Me.Conexion.HeaderText = "Cnx"
		Me.Conexion.MappingName = "aCnx"
		Me.Conexion.NullText = ""
		Me.Conexion.ReadOnly = True
		Me.Conexion.Width = 40
		'
		'frmAut_ConsultarLicencias
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(1000, 671)
		Me.Controls.Add(Me.PBar1)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.lblTot)
		Me.Controls.Add(Me.grpFiltros)
		Me.Controls.Add(Me.tbaPrincipal)
		Me.Controls.Add(Me.PicLogo)
		Me.Controls.Add(Me.GroupBox1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAut_ConsultarLicencias"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Sistema de Autorizaciones - Consultar licencias"
		Me.GroupBox1.ResumeLayout(False)
		CType(Me.grdLicencias, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpFiltros.ResumeLayout(False)
		Me.grpFiltros.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
