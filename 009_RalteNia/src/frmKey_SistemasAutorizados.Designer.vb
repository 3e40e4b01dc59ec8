<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKey_SistemasAutorizados
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKey_SistemasAutorizados))
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkIdeDep = New System.Windows.Forms.CheckBox
        Me.chkDot = New System.Windows.Forms.CheckBox
        Me.chkEYS = New System.Windows.Forms.CheckBox
        Me.chkAFI = New System.Windows.Forms.CheckBox
        Me.chkACT = New System.Windows.Forms.CheckBox
        Me.chkCHP = New System.Windows.Forms.CheckBox
        Me.chkCXC = New System.Windows.Forms.CheckBox
        Me.chkCXP = New System.Windows.Forms.CheckBox
        Me.chkCBA = New System.Windows.Forms.CheckBox
        Me.chkNOM = New System.Windows.Forms.CheckBox
        Me.chkCNT = New System.Windows.Forms.CheckBox
        Me.chkSEG = New System.Windows.Forms.CheckBox
        Me.chkTel = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkPDR = New System.Windows.Forms.CheckBox
        Me.chkBak = New System.Windows.Forms.CheckBox
        Me.chkFel = New System.Windows.Forms.CheckBox
        Me.chkAud = New System.Windows.Forms.CheckBox
        Me.chkANR = New System.Windows.Forms.CheckBox
        Me.chkCOM = New System.Windows.Forms.CheckBox
        Me.chkLIS = New System.Windows.Forms.CheckBox
        Me.chkORD = New System.Windows.Forms.CheckBox
        Me.chkALM = New System.Windows.Forms.CheckBox
        Me.chkIAR = New System.Windows.Forms.CheckBox
        Me.chkPDP = New System.Windows.Forms.CheckBox
        Me.chkPRE = New System.Windows.Forms.CheckBox
        Me.chkPRU = New System.Windows.Forms.CheckBox
        Me.chkFAC = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkPol = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkCRT = New System.Windows.Forms.CheckBox
        Me.chkREC = New System.Windows.Forms.CheckBox
        Me.chkWeb = New System.Windows.Forms.CheckBox
        Me.chkProVta = New System.Windows.Forms.CheckBox
        Me.chkKio = New System.Windows.Forms.CheckBox
        Me.chkBkz = New System.Windows.Forms.CheckBox
        Me.chkAvt = New System.Windows.Forms.CheckBox
        Me.chkBRA = New System.Windows.Forms.CheckBox
        Me.chkCer = New System.Windows.Forms.CheckBox
        Me.chkCnr = New System.Windows.Forms.CheckBox
        Me.chkANV = New System.Windows.Forms.CheckBox
        Me.chkVIP = New System.Windows.Forms.CheckBox
        Me.chkRFC = New System.Windows.Forms.CheckBox
        Me.chkCSD = New System.Windows.Forms.CheckBox
        Me.chkPOS = New System.Windows.Forms.CheckBox
        Me.lblDias = New System.Windows.Forms.Label
        Me.lblLicencia = New System.Windows.Forms.Label
        Me.lblEmpresa = New System.Windows.Forms.Label
        Me.lblVigencia = New System.Windows.Forms.Label
        Me.cmbCnx = New System.Windows.Forms.ComboBox
        Me.chkVen = New System.Windows.Forms.CheckBox
        Me.chkSol = New System.Windows.Forms.CheckBox
        Me.chkLic = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblLicPc2 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.chkAdm = New System.Windows.Forms.CheckBox
        Me.chkSuc = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkDrvThr = New System.Windows.Forms.CheckBox
        Me.lblPos = New System.Windows.Forms.Label
        Me.chkSvrBak = New System.Windows.Forms.CheckBox
        Me.lblCel = New System.Windows.Forms.Label
        Me.chkFrePdv = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkHue = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkCmd = New System.Windows.Forms.CheckBox
        Me.lblRem = New System.Windows.Forms.Label
        Me.chkCerPdv = New System.Windows.Forms.CheckBox
        Me.lblTab = New System.Windows.Forms.Label
        Me.chkEsp = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkPDV = New System.Windows.Forms.CheckBox
        Me.chkPolAct = New System.Windows.Forms.CheckBox
        Me.ChkSis = New System.Windows.Forms.CheckBox
        Me.chkSop = New System.Windows.Forms.CheckBox
        Me.chkRen = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblVer = New System.Windows.Forms.Label
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkIdeDep)
        Me.GroupBox5.Controls.Add(Me.chkDot)
        Me.GroupBox5.Controls.Add(Me.chkEYS)
        Me.GroupBox5.Controls.Add(Me.chkAFI)
        Me.GroupBox5.Controls.Add(Me.chkACT)
        Me.GroupBox5.Controls.Add(Me.chkCHP)
        Me.GroupBox5.Controls.Add(Me.chkCXC)
        Me.GroupBox5.Controls.Add(Me.chkCXP)
        Me.GroupBox5.Controls.Add(Me.chkCBA)
        Me.GroupBox5.Controls.Add(Me.chkNOM)
        Me.GroupBox5.Controls.Add(Me.chkCNT)
        Me.GroupBox5.Controls.Add(Me.chkSEG)
        Me.GroupBox5.Location = New System.Drawing.Point(356, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(152, 267)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Sistemas Administrativos"
        Me.ToolTip2.SetToolTip(Me.GroupBox5, "Sistemas Administrativos")
        '
        'chkIdeDep
        '
        Me.chkIdeDep.Enabled = False
        Me.chkIdeDep.Location = New System.Drawing.Point(8, 124)
        Me.chkIdeDep.Name = "chkIdeDep"
        Me.chkIdeDep.Size = New System.Drawing.Size(138, 16)
        Me.chkIdeDep.TabIndex = 45
        Me.chkIdeDep.Text = "Identifica  Depósitos"
        Me.ToolTip2.SetToolTip(Me.chkIdeDep, "Autorización del sistema")
        '
        'chkDot
        '
        Me.chkDot.Enabled = False
        Me.chkDot.Location = New System.Drawing.Point(8, 224)
        Me.chkDot.Name = "chkDot"
        Me.chkDot.Size = New System.Drawing.Size(138, 16)
        Me.chkDot.TabIndex = 44
        Me.chkDot.Text = "Diot"
        Me.ToolTip2.SetToolTip(Me.chkDot, "Autorización del sistema")
        '
        'chkEYS
        '
        Me.chkEYS.Enabled = False
        Me.chkEYS.Location = New System.Drawing.Point(8, 204)
        Me.chkEYS.Name = "chkEYS"
        Me.chkEYS.Size = New System.Drawing.Size(128, 16)
        Me.chkEYS.TabIndex = 43
        Me.chkEYS.Text = "Entradas y Salidas"
        Me.ToolTip2.SetToolTip(Me.chkEYS, "Autorización del sistema")
        '
        'chkAFI
        '
        Me.chkAFI.Enabled = False
        Me.chkAFI.Location = New System.Drawing.Point(8, 184)
        Me.chkAFI.Name = "chkAFI"
        Me.chkAFI.Size = New System.Drawing.Size(138, 16)
        Me.chkAFI.TabIndex = 33
        Me.chkAFI.Text = "Análisis financiero"
        Me.ToolTip2.SetToolTip(Me.chkAFI, "Autorización del sistema")
        '
        'chkACT
        '
        Me.chkACT.Enabled = False
        Me.chkACT.Location = New System.Drawing.Point(8, 164)
        Me.chkACT.Name = "chkACT"
        Me.chkACT.Size = New System.Drawing.Size(138, 16)
        Me.chkACT.TabIndex = 32
        Me.chkACT.Text = "Activos fijos"
        Me.ToolTip2.SetToolTip(Me.chkACT, "Autorización del sistema")
        '
        'chkCHP
        '
        Me.chkCHP.Enabled = False
        Me.chkCHP.Location = New System.Drawing.Point(8, 44)
        Me.chkCHP.Name = "chkCHP"
        Me.chkCHP.Size = New System.Drawing.Size(138, 16)
        Me.chkCHP.TabIndex = 31
        Me.chkCHP.Text = "Cheques póliza"
        Me.ToolTip2.SetToolTip(Me.chkCHP, "Autorización del sistema")
        '
        'chkCXC
        '
        Me.chkCXC.Enabled = False
        Me.chkCXC.Location = New System.Drawing.Point(8, 64)
        Me.chkCXC.Name = "chkCXC"
        Me.chkCXC.Size = New System.Drawing.Size(138, 16)
        Me.chkCXC.TabIndex = 30
        Me.chkCXC.Text = "Cuentas por cobrar"
        Me.ToolTip2.SetToolTip(Me.chkCXC, "Autorización del sistema")
        '
        'chkCXP
        '
        Me.chkCXP.Enabled = False
        Me.chkCXP.Location = New System.Drawing.Point(8, 84)
        Me.chkCXP.Name = "chkCXP"
        Me.chkCXP.Size = New System.Drawing.Size(138, 16)
        Me.chkCXP.TabIndex = 29
        Me.chkCXP.Text = "Cuentas por pagar"
        Me.ToolTip2.SetToolTip(Me.chkCXP, "Autorización del sistema")
        '
        'chkCBA
        '
        Me.chkCBA.Enabled = False
        Me.chkCBA.Location = New System.Drawing.Point(8, 104)
        Me.chkCBA.Name = "chkCBA"
        Me.chkCBA.Size = New System.Drawing.Size(138, 16)
        Me.chkCBA.TabIndex = 28
        Me.chkCBA.Text = "Conciliación bancos"
        Me.ToolTip2.SetToolTip(Me.chkCBA, "Autorización del sistema")
        '
        'chkNOM
        '
        Me.chkNOM.Enabled = False
        Me.chkNOM.Location = New System.Drawing.Point(8, 144)
        Me.chkNOM.Name = "chkNOM"
        Me.chkNOM.Size = New System.Drawing.Size(138, 16)
        Me.chkNOM.TabIndex = 27
        Me.chkNOM.Text = "Nómina"
        Me.ToolTip2.SetToolTip(Me.chkNOM, "Autorización del sistema")
        '
        'chkCNT
        '
        Me.chkCNT.Enabled = False
        Me.chkCNT.Location = New System.Drawing.Point(8, 24)
        Me.chkCNT.Name = "chkCNT"
        Me.chkCNT.Size = New System.Drawing.Size(138, 16)
        Me.chkCNT.TabIndex = 25
        Me.chkCNT.Text = "Contabilidad"
        Me.ToolTip2.SetToolTip(Me.chkCNT, "Autorización del sistema")
        '
        'chkSEG
        '
        Me.chkSEG.Enabled = False
        Me.chkSEG.ForeColor = System.Drawing.Color.Red
        Me.chkSEG.Location = New System.Drawing.Point(8, 244)
        Me.chkSEG.Name = "chkSEG"
        Me.chkSEG.Size = New System.Drawing.Size(138, 16)
        Me.chkSEG.TabIndex = 33
        Me.chkSEG.Text = "Seguridad"
        Me.ToolTip2.SetToolTip(Me.chkSEG, "Autorización del sistema")
        '
        'chkTel
        '
        Me.chkTel.Enabled = False
        Me.chkTel.Location = New System.Drawing.Point(177, 23)
        Me.chkTel.Name = "chkTel"
        Me.chkTel.Size = New System.Drawing.Size(121, 16)
        Me.chkTel.TabIndex = 46
        Me.chkTel.Text = "Asesoria Telefónica"
        Me.ToolTip2.SetToolTip(Me.chkTel, "Autorización del sistema")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkPDR)
        Me.GroupBox2.Controls.Add(Me.chkBak)
        Me.GroupBox2.Controls.Add(Me.chkFel)
        Me.GroupBox2.Controls.Add(Me.chkAud)
        Me.GroupBox2.Controls.Add(Me.chkANR)
        Me.GroupBox2.Controls.Add(Me.chkCOM)
        Me.GroupBox2.Controls.Add(Me.chkLIS)
        Me.GroupBox2.Controls.Add(Me.chkORD)
        Me.GroupBox2.Controls.Add(Me.chkALM)
        Me.GroupBox2.Controls.Add(Me.chkIAR)
        Me.GroupBox2.Controls.Add(Me.chkPDP)
        Me.GroupBox2.Controls.Add(Me.chkPRE)
        Me.GroupBox2.Controls.Add(Me.chkPRU)
        Me.GroupBox2.Controls.Add(Me.chkFAC)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Location = New System.Drawing.Point(186, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(152, 330)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sistemas de Operación"
        Me.ToolTip2.SetToolTip(Me.GroupBox2, "Sistemas de Operación")
        '
        'chkPDR
        '
        Me.chkPDR.Enabled = False
        Me.chkPDR.Location = New System.Drawing.Point(8, 244)
        Me.chkPDR.Name = "chkPDR"
        Me.chkPDR.Size = New System.Drawing.Size(137, 16)
        Me.chkPDR.TabIndex = 63
        Me.chkPDR.Text = "Prog de rendimientos"
        Me.ToolTip2.SetToolTip(Me.chkPDR, "Autorización del sistema")
        '
        'chkBak
        '
        Me.chkBak.Enabled = False
        Me.chkBak.ForeColor = System.Drawing.Color.Red
        Me.chkBak.Location = New System.Drawing.Point(9, 264)
        Me.chkBak.Name = "chkBak"
        Me.chkBak.Size = New System.Drawing.Size(137, 16)
        Me.chkBak.TabIndex = 37
        Me.chkBak.Text = "Respaldos"
        Me.ToolTip2.SetToolTip(Me.chkBak, "Autorización del sistema")
        '
        'chkFel
        '
        Me.chkFel.Enabled = False
        Me.chkFel.Location = New System.Drawing.Point(8, 224)
        Me.chkFel.Name = "chkFel"
        Me.chkFel.Size = New System.Drawing.Size(137, 16)
        Me.chkFel.TabIndex = 37
        Me.chkFel.Text = "Fact  Electrónica"
        Me.ToolTip2.SetToolTip(Me.chkFel, "Autorización del sistema")
        '
        'chkAud
        '
        Me.chkAud.Enabled = False
        Me.chkAud.Location = New System.Drawing.Point(8, 204)
        Me.chkAud.Name = "chkAud"
        Me.chkAud.Size = New System.Drawing.Size(137, 16)
        Me.chkAud.TabIndex = 35
        Me.chkAud.Text = "Auditoria de operación"
        Me.ToolTip2.SetToolTip(Me.chkAud, "Autorización del sistema")
        '
        'chkANR
        '
        Me.chkANR.Enabled = False
        Me.chkANR.Location = New System.Drawing.Point(8, 104)
        Me.chkANR.Name = "chkANR"
        Me.chkANR.Size = New System.Drawing.Size(137, 16)
        Me.chkANR.TabIndex = 32
        Me.chkANR.Text = "Análisis Rendimiento"
        Me.ToolTip2.SetToolTip(Me.chkANR, "Autorización del sistema")
        '
        'chkCOM
        '
        Me.chkCOM.Enabled = False
        Me.chkCOM.Location = New System.Drawing.Point(8, 64)
        Me.chkCOM.Name = "chkCOM"
        Me.chkCOM.Size = New System.Drawing.Size(137, 16)
        Me.chkCOM.TabIndex = 31
        Me.chkCOM.Text = "Compras"
        Me.ToolTip2.SetToolTip(Me.chkCOM, "Autorización del sistema")
        '
        'chkLIS
        '
        Me.chkLIS.Enabled = False
        Me.chkLIS.Location = New System.Drawing.Point(9, 284)
        Me.chkLIS.Name = "chkLIS"
        Me.chkLIS.Size = New System.Drawing.Size(137, 16)
        Me.chkLIS.TabIndex = 26
        Me.chkLIS.Text = "Lista de espera"
        Me.ToolTip2.SetToolTip(Me.chkLIS, "Autorización del sistema")
        Me.chkLIS.Visible = False
        '
        'chkORD
        '
        Me.chkORD.Enabled = False
        Me.chkORD.Location = New System.Drawing.Point(8, 144)
        Me.chkORD.Name = "chkORD"
        Me.chkORD.Size = New System.Drawing.Size(137, 16)
        Me.chkORD.TabIndex = 30
        Me.chkORD.Text = "Ordenes de compra"
        Me.ToolTip2.SetToolTip(Me.chkORD, "Autorización del sistema")
        '
        'chkALM
        '
        Me.chkALM.Enabled = False
        Me.chkALM.Location = New System.Drawing.Point(8, 44)
        Me.chkALM.Name = "chkALM"
        Me.chkALM.Size = New System.Drawing.Size(137, 16)
        Me.chkALM.TabIndex = 29
        Me.chkALM.Text = "Inventarios"
        Me.ToolTip2.SetToolTip(Me.chkALM, "Autorización del sistema")
        '
        'chkIAR
        '
        Me.chkIAR.Enabled = False
        Me.chkIAR.Location = New System.Drawing.Point(8, 84)
        Me.chkIAR.Name = "chkIAR"
        Me.chkIAR.Size = New System.Drawing.Size(137, 16)
        Me.chkIAR.TabIndex = 28
        Me.chkIAR.Text = "Interfase Argus"
        Me.ToolTip2.SetToolTip(Me.chkIAR, "Autorización del sistema")
        '
        'chkPDP
        '
        Me.chkPDP.Enabled = False
        Me.chkPDP.Location = New System.Drawing.Point(8, 124)
        Me.chkPDP.Name = "chkPDP"
        Me.chkPDP.Size = New System.Drawing.Size(137, 16)
        Me.chkPDP.TabIndex = 27
        Me.chkPDP.Text = "Prog de producción"
        Me.ToolTip2.SetToolTip(Me.chkPDP, "Autorización del sistema")
        '
        'chkPRE
        '
        Me.chkPRE.Enabled = False
        Me.chkPRE.Location = New System.Drawing.Point(8, 184)
        Me.chkPRE.Name = "chkPRE"
        Me.chkPRE.Size = New System.Drawing.Size(137, 16)
        Me.chkPRE.TabIndex = 26
        Me.chkPRE.Text = "Presupuestos"
        Me.ToolTip2.SetToolTip(Me.chkPRE, "Autorización del sistema")
        '
        'chkPRU
        '
        Me.chkPRU.Enabled = False
        Me.chkPRU.Location = New System.Drawing.Point(8, 24)
        Me.chkPRU.Name = "chkPRU"
        Me.chkPRU.Size = New System.Drawing.Size(137, 16)
        Me.chkPRU.TabIndex = 25
        Me.chkPRU.Text = "Costos"
        Me.ToolTip2.SetToolTip(Me.chkPRU, "Autorización del sistema")
        '
        'chkFAC
        '
        Me.chkFAC.Enabled = False
        Me.chkFAC.Location = New System.Drawing.Point(8, 164)
        Me.chkFAC.Name = "chkFAC"
        Me.chkFAC.Size = New System.Drawing.Size(137, 16)
        Me.chkFAC.TabIndex = 29
        Me.chkFAC.Text = "Facturación"
        Me.ToolTip2.SetToolTip(Me.chkFAC, "Autorización del sistema")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(29, 254)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(0, 13)
        Me.Label16.TabIndex = 62
        Me.Label16.Visible = False
        '
        'chkPol
        '
        Me.chkPol.Enabled = False
        Me.chkPol.Location = New System.Drawing.Point(24, 23)
        Me.chkPol.Name = "chkPol"
        Me.chkPol.Size = New System.Drawing.Size(130, 16)
        Me.chkPol.TabIndex = 36
        Me.chkPol.Text = "Control de Servicios"
        Me.ToolTip2.SetToolTip(Me.chkPol, "Autorización del sistema")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkCRT)
        Me.GroupBox4.Controls.Add(Me.chkREC)
        Me.GroupBox4.Controls.Add(Me.chkWeb)
        Me.GroupBox4.Controls.Add(Me.chkProVta)
        Me.GroupBox4.Controls.Add(Me.chkKio)
        Me.GroupBox4.Controls.Add(Me.chkBkz)
        Me.GroupBox4.Controls.Add(Me.chkAvt)
        Me.GroupBox4.Controls.Add(Me.chkBRA)
        Me.GroupBox4.Controls.Add(Me.chkCer)
        Me.GroupBox4.Controls.Add(Me.chkCnr)
        Me.GroupBox4.Controls.Add(Me.chkANV)
        Me.GroupBox4.Controls.Add(Me.chkVIP)
        Me.GroupBox4.Controls.Add(Me.chkRFC)
        Me.GroupBox4.Controls.Add(Me.chkCSD)
        Me.GroupBox4.Controls.Add(Me.chkPOS)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(152, 330)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sistemas de Ventas"
        Me.ToolTip2.SetToolTip(Me.GroupBox4, "Sistemas de ventas")
        '
        'chkCRT
        '
        Me.chkCRT.Enabled = False
        Me.chkCRT.Location = New System.Drawing.Point(8, 304)
        Me.chkCRT.Name = "chkCRT"
        Me.chkCRT.Size = New System.Drawing.Size(138, 16)
        Me.chkCRT.TabIndex = 81
        Me.chkCRT.Text = "Certificados PDV"
        Me.ToolTip2.SetToolTip(Me.chkCRT, "Autorización del sistema")
        '
        'chkREC
        '
        Me.chkREC.Enabled = False
        Me.chkREC.Location = New System.Drawing.Point(8, 284)
        Me.chkREC.Name = "chkREC"
        Me.chkREC.Size = New System.Drawing.Size(138, 16)
        Me.chkREC.TabIndex = 79
        Me.chkREC.Text = "Recompensas PDV"
        Me.ToolTip2.SetToolTip(Me.chkREC, "Autorización del sistema")
        '
        'chkWeb
        '
        Me.chkWeb.Enabled = False
        Me.chkWeb.Location = New System.Drawing.Point(8, 264)
        Me.chkWeb.Name = "chkWeb"
        Me.chkWeb.Size = New System.Drawing.Size(138, 16)
        Me.chkWeb.TabIndex = 77
        Me.chkWeb.Text = "Facturación WEB"
        Me.ToolTip2.SetToolTip(Me.chkWeb, "Autorización del sistema")
        '
        'chkProVta
        '
        Me.chkProVta.Enabled = False
        Me.chkProVta.Location = New System.Drawing.Point(8, 64)
        Me.chkProVta.Name = "chkProVta"
        Me.chkProVta.Size = New System.Drawing.Size(138, 16)
        Me.chkProVta.TabIndex = 38
        Me.chkProVta.Text = "Promotores de Venta"
        Me.ToolTip2.SetToolTip(Me.chkProVta, "Autorización del sistema")
        '
        'chkKio
        '
        Me.chkKio.Enabled = False
        Me.chkKio.Location = New System.Drawing.Point(8, 144)
        Me.chkKio.Name = "chkKio"
        Me.chkKio.Size = New System.Drawing.Size(130, 16)
        Me.chkKio.TabIndex = 37
        Me.chkKio.Text = "Kiosco Fact Rfc"
        Me.ToolTip2.SetToolTip(Me.chkKio, "Autorización del sistema")
        '
        'chkBkz
        '
        Me.chkBkz.Enabled = False
        Me.chkBkz.Location = New System.Drawing.Point(8, 244)
        Me.chkBkz.Name = "chkBkz"
        Me.chkBkz.Size = New System.Drawing.Size(138, 16)
        Me.chkBkz.TabIndex = 36
        Me.chkBkz.Text = "Respaldo programado"
        Me.ToolTip2.SetToolTip(Me.chkBkz, "Autorización del sistema")
        '
        'chkAvt
        '
        Me.chkAvt.Enabled = False
        Me.chkAvt.Location = New System.Drawing.Point(8, 224)
        Me.chkAvt.Name = "chkAvt"
        Me.chkAvt.Size = New System.Drawing.Size(138, 16)
        Me.chkAvt.TabIndex = 35
        Me.chkAvt.Text = "Auditoria de ventas"
        Me.ToolTip2.SetToolTip(Me.chkAvt, "Autorización del sistema")
        '
        'chkBRA
        '
        Me.chkBRA.Enabled = False
        Me.chkBRA.Location = New System.Drawing.Point(8, 204)
        Me.chkBRA.Name = "chkBRA"
        Me.chkBRA.Size = New System.Drawing.Size(138, 16)
        Me.chkBRA.TabIndex = 34
        Me.chkBRA.Text = "Brazaletes"
        Me.ToolTip2.SetToolTip(Me.chkBRA, "Autorización del sistema")
        '
        'chkCer
        '
        Me.chkCer.Enabled = False
        Me.chkCer.Location = New System.Drawing.Point(8, 104)
        Me.chkCer.Name = "chkCer"
        Me.chkCer.Size = New System.Drawing.Size(138, 16)
        Me.chkCer.TabIndex = 33
        Me.chkCer.Text = "Certificados"
        Me.ToolTip2.SetToolTip(Me.chkCer, "Autorización del sistema")
        '
        'chkCnr
        '
        Me.chkCnr.Enabled = False
        Me.chkCnr.Location = New System.Drawing.Point(8, 164)
        Me.chkCnr.Name = "chkCnr"
        Me.chkCnr.Size = New System.Drawing.Size(138, 16)
        Me.chkCnr.TabIndex = 32
        Me.chkCnr.Text = "Comunicación Remota"
        Me.ToolTip2.SetToolTip(Me.chkCnr, "Autorización del sistema")
        '
        'chkANV
        '
        Me.chkANV.Enabled = False
        Me.chkANV.Location = New System.Drawing.Point(8, 44)
        Me.chkANV.Name = "chkANV"
        Me.chkANV.Size = New System.Drawing.Size(130, 16)
        Me.chkANV.TabIndex = 31
        Me.chkANV.Text = "Análisis de ventas"
        Me.ToolTip2.SetToolTip(Me.chkANV, "Autorización del sistema")
        '
        'chkVIP
        '
        Me.chkVIP.Enabled = False
        Me.chkVIP.Location = New System.Drawing.Point(8, 84)
        Me.chkVIP.Name = "chkVIP"
        Me.chkVIP.Size = New System.Drawing.Size(130, 16)
        Me.chkVIP.TabIndex = 30
        Me.chkVIP.Text = "Cliente Frecuente"
        Me.ToolTip2.SetToolTip(Me.chkVIP, "Autorización del sistema")
        '
        'chkRFC
        '
        Me.chkRFC.Enabled = False
        Me.chkRFC.Location = New System.Drawing.Point(8, 124)
        Me.chkRFC.Name = "chkRFC"
        Me.chkRFC.Size = New System.Drawing.Size(130, 16)
        Me.chkRFC.TabIndex = 28
        Me.chkRFC.Text = "Facturación RFC"
        Me.ToolTip2.SetToolTip(Me.chkRFC, "Autorización del sistema")
        '
        'chkCSD
        '
        Me.chkCSD.Enabled = False
        Me.chkCSD.Location = New System.Drawing.Point(8, 184)
        Me.chkCSD.Name = "chkCSD"
        Me.chkCSD.Size = New System.Drawing.Size(138, 16)
        Me.chkCSD.TabIndex = 27
        Me.chkCSD.Text = "Clubes Soc y Dep"
        Me.ToolTip2.SetToolTip(Me.chkCSD, "Autorización del sistema")
        '
        'chkPOS
        '
        Me.chkPOS.Enabled = False
        Me.chkPOS.Location = New System.Drawing.Point(8, 24)
        Me.chkPOS.Name = "chkPOS"
        Me.chkPOS.Size = New System.Drawing.Size(106, 16)
        Me.chkPOS.TabIndex = 25
        Me.chkPOS.Text = "Ventas POS"
        Me.ToolTip2.SetToolTip(Me.chkPOS, "Autorización del sistema")
        '
        'lblDias
        '
        Me.lblDias.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDias.ForeColor = System.Drawing.Color.Red
        Me.lblDias.Location = New System.Drawing.Point(208, 71)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(32, 21)
        Me.lblDias.TabIndex = 12
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip2.SetToolTip(Me.lblDias, "Días que quedan de operación")
        '
        'lblLicencia
        '
        Me.lblLicencia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLicencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicencia.ForeColor = System.Drawing.Color.Blue
        Me.lblLicencia.Location = New System.Drawing.Point(32, 32)
        Me.lblLicencia.Name = "lblLicencia"
        Me.lblLicencia.Size = New System.Drawing.Size(56, 21)
        Me.lblLicencia.TabIndex = 11
        Me.lblLicencia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip2.SetToolTip(Me.lblLicencia, "Licencia Sierra")
        '
        'lblEmpresa
        '
        Me.lblEmpresa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEmpresa.Location = New System.Drawing.Point(144, 32)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(566, 21)
        Me.lblEmpresa.TabIndex = 9
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip2.SetToolTip(Me.lblEmpresa, "Nombre de la empresa autorizada")
        '
        'lblVigencia
        '
        Me.lblVigencia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVigencia.Location = New System.Drawing.Point(144, 71)
        Me.lblVigencia.Name = "lblVigencia"
        Me.lblVigencia.Size = New System.Drawing.Size(64, 21)
        Me.lblVigencia.TabIndex = 8
        Me.lblVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip2.SetToolTip(Me.lblVigencia, "Fecha límite de operación")
        '
        'cmbCnx
        '
        Me.cmbCnx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCnx.Enabled = False
        Me.cmbCnx.Items.AddRange(New Object() {"Local", "Red", "Internet"})
        Me.cmbCnx.Location = New System.Drawing.Point(646, 71)
        Me.cmbCnx.Name = "cmbCnx"
        Me.cmbCnx.Size = New System.Drawing.Size(64, 21)
        Me.cmbCnx.TabIndex = 62
        Me.ToolTip2.SetToolTip(Me.cmbCnx, "Tipo de conexión")
        '
        'chkVen
        '
        Me.chkVen.Enabled = False
        Me.chkVen.Location = New System.Drawing.Point(315, 23)
        Me.chkVen.Name = "chkVen"
        Me.chkVen.Size = New System.Drawing.Size(71, 16)
        Me.chkVen.TabIndex = 47
        Me.chkVen.Text = "Ventas"
        Me.ToolTip2.SetToolTip(Me.chkVen, "Autorización del sistema")
        '
        'chkSol
        '
        Me.chkSol.Enabled = False
        Me.chkSol.Location = New System.Drawing.Point(557, 23)
        Me.chkSol.Name = "chkSol"
        Me.chkSol.Size = New System.Drawing.Size(144, 16)
        Me.chkSol.TabIndex = 48
        Me.chkSol.Text = "Solicitud de Sistemas"
        Me.ToolTip2.SetToolTip(Me.chkSol, "Autorización del sistema")
        '
        'chkLic
        '
        Me.chkLic.Enabled = False
        Me.chkLic.Location = New System.Drawing.Point(400, 23)
        Me.chkLic.Name = "chkLic"
        Me.chkLic.Size = New System.Drawing.Size(150, 16)
        Me.chkLic.TabIndex = 49
        Me.chkLic.Text = "Solicitud de Licencias"
        Me.ToolTip2.SetToolTip(Me.chkLic, "Autorización del sistema")
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(32, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "LicSie"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip2.SetToolTip(Me.Label2, "Licencia Sierra")
        '
        'lblLicPc2
        '
        Me.lblLicPc2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLicPc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicPc2.ForeColor = System.Drawing.Color.Blue
        Me.lblLicPc2.Location = New System.Drawing.Point(88, 32)
        Me.lblLicPc2.Name = "lblLicPc2"
        Me.lblLicPc2.Size = New System.Drawing.Size(56, 21)
        Me.lblLicPc2.TabIndex = 63
        Me.lblLicPc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip2.SetToolTip(Me.lblLicPc2, "Licencia Pc")
        '
        'Label48
        '
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.Location = New System.Drawing.Point(88, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(56, 16)
        Me.Label48.TabIndex = 64
        Me.Label48.Text = "LicPc"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip2.SetToolTip(Me.Label48, "Licencia Pc")
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GroupBox9)
        Me.GroupBox6.Controls.Add(Me.chkPDV)
        Me.GroupBox6.Location = New System.Drawing.Point(526, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(184, 330)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Punto de Venta"
        Me.ToolTip2.SetToolTip(Me.GroupBox6, "Sistemas de ventas")
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkAdm)
        Me.GroupBox9.Controls.Add(Me.chkSuc)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.chkDrvThr)
        Me.GroupBox9.Controls.Add(Me.lblPos)
        Me.GroupBox9.Controls.Add(Me.chkSvrBak)
        Me.GroupBox9.Controls.Add(Me.lblCel)
        Me.GroupBox9.Controls.Add(Me.chkFrePdv)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.chkHue)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.chkCmd)
        Me.GroupBox9.Controls.Add(Me.lblRem)
        Me.GroupBox9.Controls.Add(Me.chkCerPdv)
        Me.GroupBox9.Controls.Add(Me.lblTab)
        Me.GroupBox9.Controls.Add(Me.chkEsp)
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 45)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(165, 285)
        Me.GroupBox9.TabIndex = 49
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Licencias autorizadas"
        '
        'chkAdm
        '
        Me.chkAdm.Enabled = False
        Me.chkAdm.Location = New System.Drawing.Point(22, 97)
        Me.chkAdm.Name = "chkAdm"
        Me.chkAdm.Size = New System.Drawing.Size(138, 16)
        Me.chkAdm.TabIndex = 38
        Me.chkAdm.Text = "Administrador de mesas"
        Me.ToolTip2.SetToolTip(Me.chkAdm, "Autorización del sistema")
        '
        'chkSuc
        '
        Me.chkSuc.Enabled = False
        Me.chkSuc.Location = New System.Drawing.Point(22, 177)
        Me.chkSuc.Name = "chkSuc"
        Me.chkSuc.Size = New System.Drawing.Size(130, 16)
        Me.chkSuc.TabIndex = 37
        Me.chkSuc.Text = "Actualizar sucursales"
        Me.ToolTip2.SetToolTip(Me.chkSuc, "Autorización del sistema")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(40, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "Celulares"
        Me.ToolTip2.SetToolTip(Me.Label12, "Celulares")
        '
        'chkDrvThr
        '
        Me.chkDrvThr.Enabled = False
        Me.chkDrvThr.Location = New System.Drawing.Point(22, 257)
        Me.chkDrvThr.Name = "chkDrvThr"
        Me.chkDrvThr.Size = New System.Drawing.Size(138, 16)
        Me.chkDrvThr.TabIndex = 35
        Me.chkDrvThr.Text = "Kiosco Drive Thru"
        Me.ToolTip2.SetToolTip(Me.chkDrvThr, "Autorización del sistema")
        '
        'lblPos
        '
        Me.lblPos.Location = New System.Drawing.Point(19, 20)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(20, 13)
        Me.lblPos.TabIndex = 39
        Me.lblPos.Text = "99"
        Me.lblPos.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip2.SetToolTip(Me.lblPos, "Terminales PDV")
        '
        'chkSvrBak
        '
        Me.chkSvrBak.Enabled = False
        Me.chkSvrBak.Location = New System.Drawing.Point(22, 237)
        Me.chkSvrBak.Name = "chkSvrBak"
        Me.chkSvrBak.Size = New System.Drawing.Size(138, 16)
        Me.chkSvrBak.TabIndex = 34
        Me.chkSvrBak.Text = "Servidor de resplaldo"
        Me.ToolTip2.SetToolTip(Me.chkSvrBak, "Autorización del sistema")
        '
        'lblCel
        '
        Me.lblCel.Location = New System.Drawing.Point(19, 66)
        Me.lblCel.Name = "lblCel"
        Me.lblCel.Size = New System.Drawing.Size(20, 13)
        Me.lblCel.TabIndex = 47
        Me.lblCel.Text = "99"
        Me.lblCel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip2.SetToolTip(Me.lblCel, "Celulares")
        '
        'chkFrePdv
        '
        Me.chkFrePdv.Enabled = False
        Me.chkFrePdv.Location = New System.Drawing.Point(22, 137)
        Me.chkFrePdv.Name = "chkFrePdv"
        Me.chkFrePdv.Size = New System.Drawing.Size(138, 16)
        Me.chkFrePdv.TabIndex = 33
        Me.chkFrePdv.Text = "Cliente frecuente"
        Me.ToolTip2.SetToolTip(Me.chkFrePdv, "Autorización del sistema")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(40, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Terminales POS"
        Me.ToolTip2.SetToolTip(Me.Label9, "Terminales PDV")
        '
        'chkHue
        '
        Me.chkHue.Enabled = False
        Me.chkHue.Location = New System.Drawing.Point(22, 197)
        Me.chkHue.Name = "chkHue"
        Me.chkHue.Size = New System.Drawing.Size(138, 16)
        Me.chkHue.TabIndex = 32
        Me.chkHue.Text = "Huella digital"
        Me.ToolTip2.SetToolTip(Me.chkHue, "Autorización del sistema")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(40, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "Tabetas"
        Me.ToolTip2.SetToolTip(Me.Label10, "Tabletas")
        '
        'chkCmd
        '
        Me.chkCmd.Enabled = False
        Me.chkCmd.Location = New System.Drawing.Point(22, 117)
        Me.chkCmd.Name = "chkCmd"
        Me.chkCmd.Size = New System.Drawing.Size(130, 16)
        Me.chkCmd.TabIndex = 30
        Me.chkCmd.Text = "Comanda electrónica"
        Me.ToolTip2.SetToolTip(Me.chkCmd, "Autorización del sistema")
        '
        'lblRem
        '
        Me.lblRem.Location = New System.Drawing.Point(19, 35)
        Me.lblRem.Name = "lblRem"
        Me.lblRem.Size = New System.Drawing.Size(20, 13)
        Me.lblRem.TabIndex = 43
        Me.lblRem.Text = "99"
        Me.lblRem.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip2.SetToolTip(Me.lblRem, "Remotos")
        '
        'chkCerPdv
        '
        Me.chkCerPdv.Enabled = False
        Me.chkCerPdv.Location = New System.Drawing.Point(22, 157)
        Me.chkCerPdv.Name = "chkCerPdv"
        Me.chkCerPdv.Size = New System.Drawing.Size(130, 16)
        Me.chkCerPdv.TabIndex = 28
        Me.chkCerPdv.Text = "Certificados"
        Me.ToolTip2.SetToolTip(Me.chkCerPdv, "Autorización del sistema")
        '
        'lblTab
        '
        Me.lblTab.Location = New System.Drawing.Point(19, 50)
        Me.lblTab.Name = "lblTab"
        Me.lblTab.Size = New System.Drawing.Size(20, 13)
        Me.lblTab.TabIndex = 45
        Me.lblTab.Text = "99"
        Me.lblTab.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip2.SetToolTip(Me.lblTab, "Tabletas")
        '
        'chkEsp
        '
        Me.chkEsp.Enabled = False
        Me.chkEsp.Location = New System.Drawing.Point(22, 217)
        Me.chkEsp.Name = "chkEsp"
        Me.chkEsp.Size = New System.Drawing.Size(138, 16)
        Me.chkEsp.TabIndex = 27
        Me.chkEsp.Text = "Respaldo espejo"
        Me.ToolTip2.SetToolTip(Me.chkEsp, "Autorización del sistema")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(40, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Remotos"
        Me.ToolTip2.SetToolTip(Me.Label7, "Remotos")
        '
        'chkPDV
        '
        Me.chkPDV.Enabled = False
        Me.chkPDV.Location = New System.Drawing.Point(8, 24)
        Me.chkPDV.Name = "chkPDV"
        Me.chkPDV.Size = New System.Drawing.Size(106, 16)
        Me.chkPDV.TabIndex = 25
        Me.chkPDV.Text = "Punto de venta"
        Me.ToolTip2.SetToolTip(Me.chkPDV, "Autorización del sistema")
        '
        'chkPolAct
        '
        Me.chkPolAct.Enabled = False
        Me.chkPolAct.Location = New System.Drawing.Point(8, 16)
        Me.chkPolAct.Name = "chkPolAct"
        Me.chkPolAct.Size = New System.Drawing.Size(94, 16)
        Me.chkPolAct.TabIndex = 36
        Me.chkPolAct.Text = "Actualización"
        Me.ToolTip2.SetToolTip(Me.chkPolAct, "Autorización de póliza")
        '
        'ChkSis
        '
        Me.ChkSis.Enabled = False
        Me.ChkSis.Location = New System.Drawing.Point(108, 16)
        Me.ChkSis.Name = "ChkSis"
        Me.ChkSis.Size = New System.Drawing.Size(78, 16)
        Me.ChkSis.TabIndex = 37
        Me.ChkSis.Text = "Sistemas"
        Me.ToolTip2.SetToolTip(Me.ChkSis, "Autorización de póliza")
        '
        'chkSop
        '
        Me.chkSop.Enabled = False
        Me.chkSop.Location = New System.Drawing.Point(192, 16)
        Me.chkSop.Name = "chkSop"
        Me.chkSop.Size = New System.Drawing.Size(66, 16)
        Me.chkSop.TabIndex = 38
        Me.chkSop.Text = "Soporte"
        Me.ToolTip2.SetToolTip(Me.chkSop, "Autorización de póliza")
        '
        'chkRen
        '
        Me.chkRen.Enabled = False
        Me.chkRen.Location = New System.Drawing.Point(47, 69)
        Me.chkRen.Name = "chkRen"
        Me.chkRen.Size = New System.Drawing.Size(66, 16)
        Me.chkRen.TabIndex = 65
        Me.chkRen.Text = "Renta"
        Me.ToolTip2.SetToolTip(Me.chkRen, "Autorización de póliza")
        Me.chkRen.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkRen)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.Label48)
        Me.GroupBox7.Controls.Add(Me.lblLicPc2)
        Me.GroupBox7.Controls.Add(Me.cmbCnx)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.PictureBox1)
        Me.GroupBox7.Controls.Add(Me.lblDias)
        Me.GroupBox7.Controls.Add(Me.lblLicencia)
        Me.GroupBox7.Controls.Add(Me.lblEmpresa)
        Me.GroupBox7.Controls.Add(Me.lblVigencia)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(723, 98)
        Me.GroupBox7.TabIndex = 28
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkSop)
        Me.GroupBox8.Controls.Add(Me.ChkSis)
        Me.GroupBox8.Controls.Add(Me.chkPolAct)
        Me.GroupBox8.Location = New System.Drawing.Point(302, 53)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(268, 39)
        Me.GroupBox8.TabIndex = 52
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Pólizas"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(646, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Conexión"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(144, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Vigencia"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(208, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Días"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(144, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(566, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Empresa Autorizada"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(723, 366)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 561)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 50
        Me.PicLogo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkLic)
        Me.GroupBox1.Controls.Add(Me.chkSol)
        Me.GroupBox1.Controls.Add(Me.chkVen)
        Me.GroupBox1.Controls.Add(Me.chkTel)
        Me.GroupBox1.Controls.Add(Me.chkPol)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 476)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(723, 51)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sistemas Otros"
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.ForeColor = System.Drawing.Color.Blue
        Me.lblVer.Location = New System.Drawing.Point(37, 544)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(64, 13)
        Me.lblVer.TabIndex = 141
        Me.lblVer.Text = "1.4.5.10501"
        '
        'frmKey_SistemasAutorizados
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(737, 605)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKey_SistemasAutorizados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AUTORIZACIONES"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAFI As System.Windows.Forms.CheckBox
    Friend WithEvents chkACT As System.Windows.Forms.CheckBox
    Friend WithEvents chkCXC As System.Windows.Forms.CheckBox
    Friend WithEvents chkCXP As System.Windows.Forms.CheckBox
    Friend WithEvents chkCBA As System.Windows.Forms.CheckBox
    Friend WithEvents chkNOM As System.Windows.Forms.CheckBox
    Friend WithEvents chkCNT As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSEG As System.Windows.Forms.CheckBox
    Friend WithEvents chkCOM As System.Windows.Forms.CheckBox
    Friend WithEvents chkORD As System.Windows.Forms.CheckBox
    Friend WithEvents chkALM As System.Windows.Forms.CheckBox
    Friend WithEvents chkIAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkPDP As System.Windows.Forms.CheckBox
    Friend WithEvents chkPRE As System.Windows.Forms.CheckBox
    Friend WithEvents chkPRU As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkANV As System.Windows.Forms.CheckBox
    Friend WithEvents chkVIP As System.Windows.Forms.CheckBox
    Friend WithEvents chkFAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkRFC As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSD As System.Windows.Forms.CheckBox
    Friend WithEvents chkLIS As System.Windows.Forms.CheckBox
    Friend WithEvents chkPOS As System.Windows.Forms.CheckBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLicencia As System.Windows.Forms.Label
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents lblVigencia As System.Windows.Forms.Label
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkCnr As System.Windows.Forms.CheckBox
    Friend WithEvents chkCer As System.Windows.Forms.CheckBox
    Friend WithEvents chkEYS As System.Windows.Forms.CheckBox
    Friend WithEvents chkANR As System.Windows.Forms.CheckBox
    Friend WithEvents chkBRA As System.Windows.Forms.CheckBox
    Friend WithEvents chkAud As System.Windows.Forms.CheckBox
    Friend WithEvents chkAvt As System.Windows.Forms.CheckBox
    Friend WithEvents chkCHP As System.Windows.Forms.CheckBox
    Friend WithEvents chkDot As System.Windows.Forms.CheckBox
    Friend WithEvents chkPol As System.Windows.Forms.CheckBox
    Friend WithEvents chkFel As System.Windows.Forms.CheckBox
    Friend WithEvents chkBkz As System.Windows.Forms.CheckBox
    Friend WithEvents chkBak As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkIdeDep As System.Windows.Forms.CheckBox
    Friend WithEvents chkTel As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLic As System.Windows.Forms.CheckBox
    Friend WithEvents chkSol As System.Windows.Forms.CheckBox
    Friend WithEvents chkVen As System.Windows.Forms.CheckBox
    Friend WithEvents chkKio As System.Windows.Forms.CheckBox
    Friend WithEvents chkProVta As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblLicPc2 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents chkWeb As System.Windows.Forms.CheckBox
    Friend WithEvents chkREC As System.Windows.Forms.CheckBox
    Friend WithEvents chkCRT As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAdm As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuc As System.Windows.Forms.CheckBox
    Friend WithEvents chkDrvThr As System.Windows.Forms.CheckBox
    Friend WithEvents chkSvrBak As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrePdv As System.Windows.Forms.CheckBox
    Friend WithEvents chkHue As System.Windows.Forms.CheckBox
    Friend WithEvents chkCmd As System.Windows.Forms.CheckBox
    Friend WithEvents chkCerPdv As System.Windows.Forms.CheckBox
    Friend WithEvents chkEsp As System.Windows.Forms.CheckBox
    Friend WithEvents chkPDV As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblTab As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblRem As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSop As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSis As System.Windows.Forms.CheckBox
    Friend WithEvents chkPolAct As System.Windows.Forms.CheckBox
    Friend WithEvents chkPDR As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblCel As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRen As System.Windows.Forms.CheckBox
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents cmbCnx As System.Windows.Forms.ComboBox
End Class
