<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radLoc As System.Windows.Forms.RadioButton
    Friend WithEvents radRed As System.Windows.Forms.RadioButton
    Friend WithEvents radErp As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Info As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Aceptar As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmbRed As System.Windows.Forms.ComboBox
    Friend WithEvents cmbErp As System.Windows.Forms.ComboBox
    Friend WithEvents cmnuRed As System.Windows.Forms.ContextMenu
    Friend WithEvents cmRed As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuErp As System.Windows.Forms.ContextMenu
    Friend WithEvents cmErp As System.Windows.Forms.MenuItem
    Friend WithEvents cmbLoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmnuLoc As System.Windows.Forms.ContextMenu
    Friend WithEvents cmLoc As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbLic As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents sbaPrincipal As System.Windows.Forms.StatusBar
    Friend WithEvents Conexion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Serv As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Licencia As System.Windows.Forms.StatusBarPanel
    Friend WithEvents chkLic As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.radErp = New System.Windows.Forms.RadioButton
        Me.radRed = New System.Windows.Forms.RadioButton
        Me.radLoc = New System.Windows.Forms.RadioButton
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmbRed = New System.Windows.Forms.ComboBox
        Me.cmnuRed = New System.Windows.Forms.ContextMenu
        Me.cmRed = New System.Windows.Forms.MenuItem
        Me.cmbErp = New System.Windows.Forms.ComboBox
        Me.cmnuErp = New System.Windows.Forms.ContextMenu
        Me.cmErp = New System.Windows.Forms.MenuItem
        Me.cmbLoc = New System.Windows.Forms.ComboBox
        Me.cmnuLoc = New System.Windows.Forms.ContextMenu
        Me.cmLoc = New System.Windows.Forms.MenuItem
        Me.cmbLic = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkLic = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.Info = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Aceptar = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.sbaPrincipal = New System.Windows.Forms.StatusBar
        Me.Conexion = New System.Windows.Forms.StatusBarPanel
        Me.Serv = New System.Windows.Forms.StatusBarPanel
        Me.Licencia = New System.Windows.Forms.StatusBarPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Serv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Licencia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'radErp
        '
        Me.radErp.Location = New System.Drawing.Point(64, 120)
        Me.radErp.Name = "radErp"
        Me.radErp.Size = New System.Drawing.Size(64, 16)
        Me.radErp.TabIndex = 3
        Me.radErp.Text = "Internet"
        Me.ToolTip1.SetToolTip(Me.radErp, "Base de Datos ubicada en un servidor externo vía internet")
        '
        'radRed
        '
        Me.radRed.Location = New System.Drawing.Point(64, 72)
        Me.radRed.Name = "radRed"
        Me.radRed.Size = New System.Drawing.Size(56, 16)
        Me.radRed.TabIndex = 1
        Me.radRed.Text = "Red"
        Me.ToolTip1.SetToolTip(Me.radRed, "Base de Datos ubicada en un Servidor de una red local")
        '
        'radLoc
        '
        Me.radLoc.Location = New System.Drawing.Point(64, 24)
        Me.radLoc.Name = "radLoc"
        Me.radLoc.Size = New System.Drawing.Size(56, 16)
        Me.radLoc.TabIndex = 0
        Me.radLoc.Text = "Local"
        Me.ToolTip1.SetToolTip(Me.radLoc, "Base de Datos ubicada en esta Pc")
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 28)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 10
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Base de Datos ubicada en esta Pc")
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(20, 64)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Base de Datos ubicada en un Servidor de una red local")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 112)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Base de Datos ubicada en un servidor externo vía internet")
        '
        'cmbRed
        '
        Me.cmbRed.ContextMenu = Me.cmnuRed
        Me.cmbRed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRed.Location = New System.Drawing.Point(128, 72)
        Me.cmbRed.Name = "cmbRed"
        Me.cmbRed.Size = New System.Drawing.Size(319, 21)
        Me.cmbRed.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmbRed, "Nombre del Servidor de una RED local - Clic derecho para Alta")
        '
        'cmnuRed
        '
        Me.cmnuRed.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmRed})
        '
        'cmRed
        '
        Me.cmRed.Index = 0
        Me.cmRed.Text = "Alta de Servidores de Red"
        '
        'cmbErp
        '
        Me.cmbErp.ContextMenu = Me.cmnuErp
        Me.cmbErp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbErp.Location = New System.Drawing.Point(128, 118)
        Me.cmbErp.Name = "cmbErp"
        Me.cmbErp.Size = New System.Drawing.Size(319, 21)
        Me.cmbErp.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cmbErp, "Url del servidor externo (requiere internet) - Clic derecho para Alta")
        '
        'cmnuErp
        '
        Me.cmnuErp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmErp})
        '
        'cmErp
        '
        Me.cmErp.Index = 0
        Me.cmErp.Text = "Alta de Servidores Erp"
        '
        'cmbLoc
        '
        Me.cmbLoc.ContextMenu = Me.cmnuLoc
        Me.cmbLoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoc.Location = New System.Drawing.Point(128, 24)
        Me.cmbLoc.Name = "cmbLoc"
        Me.cmbLoc.Size = New System.Drawing.Size(319, 21)
        Me.cmbLoc.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cmbLoc, "Nombre del Servidor local - Clic derecho para Alta")
        '
        'cmnuLoc
        '
        Me.cmnuLoc.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmLoc})
        '
        'cmLoc
        '
        Me.cmLoc.Index = 0
        Me.cmLoc.Text = "Alta de Servidores Local"
        '
        'cmbLic
        '
        Me.cmbLic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLic.Location = New System.Drawing.Point(56, 16)
        Me.cmbLic.Name = "cmbLic"
        Me.cmbLic.Size = New System.Drawing.Size(391, 21)
        Me.cmbLic.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.cmbLic, "Licencia autorizada")
        '
        'Label4
        '
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.Location = New System.Drawing.Point(432, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.Label4, "Definir conexión")
        '
        'chkLic
        '
        Me.chkLic.Location = New System.Drawing.Point(82, 10)
        Me.chkLic.Name = "chkLic"
        Me.chkLic.Size = New System.Drawing.Size(16, 16)
        Me.chkLic.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.chkLic, "Instalar Licencia")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbLoc)
        Me.GroupBox1.Controls.Add(Me.cmbErp)
        Me.GroupBox1.Controls.Add(Me.cmbRed)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.radErp)
        Me.GroupBox1.Controls.Add(Me.radRed)
        Me.GroupBox1.Controls.Add(Me.radLoc)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(453, 168)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Conexión  -  Servidor"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Esta Pc"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Red local"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Internet"
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton8, Me.Info, Me.ToolBarButton2, Me.Aceptar})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.ImageList1
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(473, 28)
        Me.tbaPrincipal.TabIndex = 23
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 8
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Info
        '
        Me.Info.ImageIndex = 14
        Me.Info.Name = "Info"
        Me.Info.ToolTipText = "Información de los tipos de conexión"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Aceptar
        '
        Me.Aceptar.ImageIndex = 1
        Me.Aceptar.Name = "Aceptar"
        Me.Aceptar.ToolTipText = "Grabar licencia y conexión"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "")
        Me.ImageList1.Images.SetKeyName(14, "")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbLic)
        Me.GroupBox3.Controls.Add(Me.PictureBox5)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(453, 48)
        Me.GroupBox3.TabIndex = 62
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Licencia "
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(24, 21)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 16)
        Me.PictureBox5.TabIndex = 63
        Me.PictureBox5.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 272)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 63
        Me.PictureBox2.TabStop = False
        '
        'sbaPrincipal
        '
        Me.sbaPrincipal.Location = New System.Drawing.Point(0, 302)
        Me.sbaPrincipal.Name = "sbaPrincipal"
        Me.sbaPrincipal.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Conexion, Me.Serv, Me.Licencia})
        Me.sbaPrincipal.ShowPanels = True
        Me.sbaPrincipal.Size = New System.Drawing.Size(473, 22)
        Me.sbaPrincipal.TabIndex = 65
        '
        'Conexion
        '
        Me.Conexion.Icon = CType(resources.GetObject("Conexion.Icon"), System.Drawing.Icon)
        Me.Conexion.Name = "Conexion"
        Me.Conexion.ToolTipText = "Conexión"
        Me.Conexion.Width = 75
        '
        'Serv
        '
        Me.Serv.Icon = CType(resources.GetObject("Serv.Icon"), System.Drawing.Icon)
        Me.Serv.Name = "Serv"
        Me.Serv.ToolTipText = "Servidor autorizado"
        Me.Serv.Width = 328
        '
        'Licencia
        '
        Me.Licencia.Name = "Licencia"
        Me.Licencia.ToolTipText = "Licencia Pc"
        Me.Licencia.Width = 55
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkLic)
        Me.GroupBox2.Location = New System.Drawing.Point(322, 270)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(32, 32)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(473, 324)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.sbaPrincipal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Definir conexión:   Licencia - Conexión - Servidor"
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Serv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Licencia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
