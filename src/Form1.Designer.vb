<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents b_ingles As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_frances As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_espanol As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_23digitos As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents PuertoLector As System.IO.Ports.SerialPort
    Friend WithEvents texto_aux As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents HoverButtonBand2 As Lybra.Forms.Controls.HoverButtonBand
    Friend WithEvents b__ver_tabla_duplicados As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_dupli As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_mem As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_autoopen As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_abrir_puerto As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_excel As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents t_puerto As Lybra.Forms.Controls.HoverButtonBand
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents b_guarda_conf As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_baja_puerto As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_sube_puerto As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_save_txt As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents b_duplicados As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents GradientPanelXP1 As Lybra.Forms.Controls.GradientPanelXP
    Friend WithEvents b_tech As Lybra.Forms.Controls.HoverGradientButton
    Friend WithEvents I_logo As System.Windows.Forms.PictureBox
    Friend WithEvents barra_progreso As System.Windows.Forms.ProgressBar
    Friend WithEvents cont_chips As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.texto_aux = New System.Windows.Forms.RichTextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.HoverButtonBand2 = New Lybra.Forms.Controls.HoverButtonBand()
        Me.b_23digitos = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_espanol = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_frances = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_ingles = New Lybra.Forms.Controls.HoverGradientButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.b_abrir_puerto = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_excel = New Lybra.Forms.Controls.HoverGradientButton()
        Me.t_puerto = New Lybra.Forms.Controls.HoverButtonBand()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.b_sube_puerto = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_baja_puerto = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_guarda_conf = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_save_txt = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_duplicados = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_autoopen = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_tech = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_mem = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b_dupli = New Lybra.Forms.Controls.HoverGradientButton()
        Me.b__ver_tabla_duplicados = New Lybra.Forms.Controls.HoverGradientButton()
        Me.GradientPanelXP1 = New Lybra.Forms.Controls.GradientPanelXP()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cont_chips = New System.Windows.Forms.Label()
        Me.barra_progreso = New System.Windows.Forms.ProgressBar()
        Me.I_logo = New System.Windows.Forms.PictureBox()
        Me.PuertoLector = New System.IO.Ports.SerialPort(Me.components)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HoverButtonBand2.SuspendLayout()
        Me.t_puerto.SuspendLayout()
        Me.GradientPanelXP1.SuspendLayout()
        CType(Me.I_logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'texto_aux
        '
        Me.texto_aux.Location = New System.Drawing.Point(8, 440)
        Me.texto_aux.Name = "texto_aux"
        Me.texto_aux.Size = New System.Drawing.Size(164, 37)
        Me.texto_aux.TabIndex = 42
        Me.texto_aux.Text = "1" & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(10) & "3"
        Me.texto_aux.Visible = False
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGrid1.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.LinkColor = System.Drawing.Color.Blue
        Me.DataGrid1.Location = New System.Drawing.Point(184, 8)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.PreferredColumnWidth = 10
        Me.DataGrid1.PreferredRowHeight = 18
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.RowHeaderWidth = 10
        Me.DataGrid1.Size = New System.Drawing.Size(472, 341)
        Me.DataGrid1.TabIndex = 48
        '
        'HoverButtonBand2
        '
        Me.HoverButtonBand2.AutoArrangMargin = 20
        Me.HoverButtonBand2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoverButtonBand2.Controls.Add(Me.b_23digitos)
        Me.HoverButtonBand2.Controls.Add(Me.b_espanol)
        Me.HoverButtonBand2.Controls.Add(Me.b_frances)
        Me.HoverButtonBand2.Controls.Add(Me.b_ingles)
        Me.HoverButtonBand2.Controls.Add(Me.Label6)
        Me.HoverButtonBand2.Controls.Add(Me.Label4)
        Me.HoverButtonBand2.Controls.Add(Me.Label3)
        Me.HoverButtonBand2.Controls.Add(Me.b_abrir_puerto)
        Me.HoverButtonBand2.Controls.Add(Me.b_excel)
        Me.HoverButtonBand2.Controls.Add(Me.t_puerto)
        Me.HoverButtonBand2.Controls.Add(Me.b_guarda_conf)
        Me.HoverButtonBand2.Controls.Add(Me.b_save_txt)
        Me.HoverButtonBand2.Controls.Add(Me.b_duplicados)
        Me.HoverButtonBand2.Controls.Add(Me.b_autoopen)
        Me.HoverButtonBand2.Controls.Add(Me.b_tech)
        Me.HoverButtonBand2.Controls.Add(Me.b_mem)
        Me.HoverButtonBand2.Controls.Add(Me.b_dupli)
        Me.HoverButtonBand2.Controls.Add(Me.b__ver_tabla_duplicados)
        Me.HoverButtonBand2.Location = New System.Drawing.Point(0, 0)
        Me.HoverButtonBand2.Name = "HoverButtonBand2"
        Me.HoverButtonBand2.Size = New System.Drawing.Size(170, 422)
        Me.HoverButtonBand2.TabIndex = 39
        '
        'b_23digitos
        '
        Me.b_23digitos.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_23digitos.BorderHover = True
        Me.b_23digitos.BorderHoverColor = System.Drawing.Color.Red
        Me.b_23digitos.BorderNormal = True
        Me.b_23digitos.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_23digitos.ButtonType = Lybra.Forms.Controls.HoverGradientButton.HoverButtonType.ckeckButton
        Me.b_23digitos.ForeColor = System.Drawing.Color.Blue
        Me.b_23digitos.HoverForeColor = System.Drawing.Color.Empty
        Me.b_23digitos.Image = CType(resources.GetObject("b_23digitos.Image"), System.Drawing.Image)
        Me.b_23digitos.ImageSelected = CType(resources.GetObject("b_23digitos.ImageSelected"), System.Drawing.Image)
        Me.b_23digitos.Location = New System.Drawing.Point(4, 302)
        Me.b_23digitos.Name = "b_23digitos"
        Me.b_23digitos.OptionGroup = 1
        Me.b_23digitos.Size = New System.Drawing.Size(152, 20)
        Me.b_23digitos.TabIndex = 79
        Me.b_23digitos.Text = "        Show 23 digits"
        Me.b_23digitos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_espanol
        '
        Me.b_espanol.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_espanol.BorderHover = True
        Me.b_espanol.BorderHoverColor = System.Drawing.Color.Red
        Me.b_espanol.BorderNormal = True
        Me.b_espanol.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_espanol.ButtonType = Lybra.Forms.Controls.HoverGradientButton.HoverButtonType.RadioButton
        Me.b_espanol.ForeColor = System.Drawing.Color.Blue
        Me.b_espanol.HoverForeColor = System.Drawing.Color.Empty
        Me.b_espanol.Image = CType(resources.GetObject("b_espanol.Image"), System.Drawing.Image)
        Me.b_espanol.ImageSelected = CType(resources.GetObject("b_espanol.ImageSelected"), System.Drawing.Image)
        Me.b_espanol.Location = New System.Drawing.Point(3, 374)
        Me.b_espanol.Name = "b_espanol"
        Me.b_espanol.OptionGroup = 1
        Me.b_espanol.Size = New System.Drawing.Size(154, 20)
        Me.b_espanol.TabIndex = 78
        Me.b_espanol.Text = "        Español"
        Me.b_espanol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_frances
        '
        Me.b_frances.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_frances.BorderHover = True
        Me.b_frances.BorderHoverColor = System.Drawing.Color.Red
        Me.b_frances.BorderNormal = True
        Me.b_frances.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_frances.ButtonType = Lybra.Forms.Controls.HoverGradientButton.HoverButtonType.RadioButton
        Me.b_frances.ForeColor = System.Drawing.Color.Blue
        Me.b_frances.HoverForeColor = System.Drawing.Color.Empty
        Me.b_frances.Image = CType(resources.GetObject("b_frances.Image"), System.Drawing.Image)
        Me.b_frances.ImageSelected = CType(resources.GetObject("b_frances.ImageSelected"), System.Drawing.Image)
        Me.b_frances.Location = New System.Drawing.Point(3, 350)
        Me.b_frances.Name = "b_frances"
        Me.b_frances.OptionGroup = 1
        Me.b_frances.Size = New System.Drawing.Size(154, 20)
        Me.b_frances.TabIndex = 77
        Me.b_frances.Text = "        Française"
        Me.b_frances.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_ingles
        '
        Me.b_ingles.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_ingles.BorderHover = True
        Me.b_ingles.BorderHoverColor = System.Drawing.Color.Red
        Me.b_ingles.BorderNormal = True
        Me.b_ingles.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_ingles.ButtonType = Lybra.Forms.Controls.HoverGradientButton.HoverButtonType.RadioButton
        Me.b_ingles.ForeColor = System.Drawing.Color.Blue
        Me.b_ingles.HoverForeColor = System.Drawing.Color.Empty
        Me.b_ingles.Image = CType(resources.GetObject("b_ingles.Image"), System.Drawing.Image)
        Me.b_ingles.ImageSelected = CType(resources.GetObject("b_ingles.ImageSelected"), System.Drawing.Image)
        Me.b_ingles.Location = New System.Drawing.Point(3, 326)
        Me.b_ingles.Name = "b_ingles"
        Me.b_ingles.OptionGroup = 1
        Me.b_ingles.Size = New System.Drawing.Size(154, 20)
        Me.b_ingles.TabIndex = 76
        Me.b_ingles.Text = "        English"
        Me.b_ingles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 16)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "Settings"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "Export"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 16)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Basic operations"
        '
        'b_abrir_puerto
        '
        Me.b_abrir_puerto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.b_abrir_puerto.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_abrir_puerto.BorderHover = True
        Me.b_abrir_puerto.BorderHoverColor = System.Drawing.Color.Red
        Me.b_abrir_puerto.BorderNormal = True
        Me.b_abrir_puerto.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_abrir_puerto.ForeColor = System.Drawing.Color.Blue
        Me.b_abrir_puerto.HoverForeColor = System.Drawing.Color.Empty
        Me.b_abrir_puerto.Image = CType(resources.GetObject("b_abrir_puerto.Image"), System.Drawing.Image)
        Me.b_abrir_puerto.Location = New System.Drawing.Point(4, 53)
        Me.b_abrir_puerto.Name = "b_abrir_puerto"
        Me.b_abrir_puerto.Size = New System.Drawing.Size(152, 20)
        Me.b_abrir_puerto.TabIndex = 64
        Me.b_abrir_puerto.Text = "        Open port"
        Me.b_abrir_puerto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_excel
        '
        Me.b_excel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.b_excel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_excel.BorderHover = True
        Me.b_excel.BorderHoverColor = System.Drawing.Color.Red
        Me.b_excel.BorderNormal = True
        Me.b_excel.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_excel.ForeColor = System.Drawing.Color.Blue
        Me.b_excel.HoverForeColor = System.Drawing.Color.Empty
        Me.b_excel.Image = CType(resources.GetObject("b_excel.Image"), System.Drawing.Image)
        Me.b_excel.Location = New System.Drawing.Point(4, 141)
        Me.b_excel.Name = "b_excel"
        Me.b_excel.Size = New System.Drawing.Size(152, 20)
        Me.b_excel.TabIndex = 63
        Me.b_excel.Text = "        Save to Excel"
        Me.b_excel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.b_excel.ToolTipActive = True
        '
        't_puerto
        '
        Me.t_puerto.AutoArrangMargin = 20
        Me.t_puerto.Border = True
        Me.t_puerto.BorderNormalColor = System.Drawing.Color.Blue
        Me.t_puerto.Controls.Add(Me.Label5)
        Me.t_puerto.Controls.Add(Me.b_sube_puerto)
        Me.t_puerto.Controls.Add(Me.b_baja_puerto)
        Me.t_puerto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_puerto.ForeColor = System.Drawing.Color.Blue
        Me.t_puerto.Location = New System.Drawing.Point(4, 5)
        Me.t_puerto.Name = "t_puerto"
        Me.t_puerto.Size = New System.Drawing.Size(152, 28)
        Me.t_puerto.TabIndex = 61
        Me.t_puerto.Text = "1"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 23)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Port"
        '
        'b_sube_puerto
        '
        Me.b_sube_puerto.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_sube_puerto.BorderHover = True
        Me.b_sube_puerto.BorderHoverColor = System.Drawing.Color.Red
        Me.b_sube_puerto.BorderNormal = True
        Me.b_sube_puerto.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_sube_puerto.HoverForeColor = System.Drawing.Color.Empty
        Me.b_sube_puerto.Image = CType(resources.GetObject("b_sube_puerto.Image"), System.Drawing.Image)
        Me.b_sube_puerto.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.b_sube_puerto.Location = New System.Drawing.Point(84, 0)
        Me.b_sube_puerto.Name = "b_sube_puerto"
        Me.b_sube_puerto.Size = New System.Drawing.Size(32, 28)
        Me.b_sube_puerto.TabIndex = 58
        '
        'b_baja_puerto
        '
        Me.b_baja_puerto.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_baja_puerto.BorderHover = True
        Me.b_baja_puerto.BorderHoverColor = System.Drawing.Color.Red
        Me.b_baja_puerto.BorderNormal = True
        Me.b_baja_puerto.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_baja_puerto.HoverForeColor = System.Drawing.Color.Empty
        Me.b_baja_puerto.Image = CType(resources.GetObject("b_baja_puerto.Image"), System.Drawing.Image)
        Me.b_baja_puerto.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.b_baja_puerto.Location = New System.Drawing.Point(120, 0)
        Me.b_baja_puerto.Name = "b_baja_puerto"
        Me.b_baja_puerto.Size = New System.Drawing.Size(32, 28)
        Me.b_baja_puerto.TabIndex = 59
        '
        'b_guarda_conf
        '
        Me.b_guarda_conf.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.b_guarda_conf.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_guarda_conf.BorderHover = True
        Me.b_guarda_conf.BorderHoverColor = System.Drawing.Color.Red
        Me.b_guarda_conf.BorderNormal = True
        Me.b_guarda_conf.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_guarda_conf.ForeColor = System.Drawing.Color.Blue
        Me.b_guarda_conf.HoverForeColor = System.Drawing.Color.Empty
        Me.b_guarda_conf.Image = CType(resources.GetObject("b_guarda_conf.Image"), System.Drawing.Image)
        Me.b_guarda_conf.Location = New System.Drawing.Point(3, 398)
        Me.b_guarda_conf.Name = "b_guarda_conf"
        Me.b_guarda_conf.Size = New System.Drawing.Size(153, 20)
        Me.b_guarda_conf.TabIndex = 60
        Me.b_guarda_conf.Text = "        Save settings"
        Me.b_guarda_conf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.b_guarda_conf.ToolTipActive = True
        '
        'b_save_txt
        '
        Me.b_save_txt.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.b_save_txt.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_save_txt.BorderHover = True
        Me.b_save_txt.BorderHoverColor = System.Drawing.Color.Red
        Me.b_save_txt.BorderNormal = True
        Me.b_save_txt.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_save_txt.ForeColor = System.Drawing.Color.Blue
        Me.b_save_txt.HoverForeColor = System.Drawing.Color.Empty
        Me.b_save_txt.Image = CType(resources.GetObject("b_save_txt.Image"), System.Drawing.Image)
        Me.b_save_txt.Location = New System.Drawing.Point(4, 165)
        Me.b_save_txt.Name = "b_save_txt"
        Me.b_save_txt.Size = New System.Drawing.Size(152, 20)
        Me.b_save_txt.TabIndex = 0
        Me.b_save_txt.Text = "        Save .txt"
        Me.b_save_txt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_duplicados
        '
        Me.b_duplicados.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.b_duplicados.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_duplicados.BorderHover = True
        Me.b_duplicados.BorderHoverColor = System.Drawing.Color.Red
        Me.b_duplicados.BorderNormal = True
        Me.b_duplicados.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_duplicados.ForeColor = System.Drawing.Color.Blue
        Me.b_duplicados.HoverForeColor = System.Drawing.Color.Empty
        Me.b_duplicados.Image = CType(resources.GetObject("b_duplicados.Image"), System.Drawing.Image)
        Me.b_duplicados.Location = New System.Drawing.Point(4, 77)
        Me.b_duplicados.Name = "b_duplicados"
        Me.b_duplicados.Size = New System.Drawing.Size(152, 20)
        Me.b_duplicados.TabIndex = 0
        Me.b_duplicados.Text = "        Duplicates search"
        Me.b_duplicados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_autoopen
        '
        Me.b_autoopen.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_autoopen.BorderHover = True
        Me.b_autoopen.BorderHoverColor = System.Drawing.Color.Red
        Me.b_autoopen.BorderNormal = True
        Me.b_autoopen.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_autoopen.ButtonType = Lybra.Forms.Controls.HoverGradientButton.HoverButtonType.ckeckButton
        Me.b_autoopen.ForeColor = System.Drawing.Color.Blue
        Me.b_autoopen.HoverForeColor = System.Drawing.Color.Empty
        Me.b_autoopen.Image = CType(resources.GetObject("b_autoopen.Image"), System.Drawing.Image)
        Me.b_autoopen.ImageSelected = CType(resources.GetObject("b_autoopen.ImageSelected"), System.Drawing.Image)
        Me.b_autoopen.Location = New System.Drawing.Point(4, 206)
        Me.b_autoopen.Name = "b_autoopen"
        Me.b_autoopen.OptionGroup = 1
        Me.b_autoopen.Size = New System.Drawing.Size(152, 20)
        Me.b_autoopen.TabIndex = 66
        Me.b_autoopen.Text = "        Open port automatically"
        Me.b_autoopen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_tech
        '
        Me.b_tech.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_tech.BorderHover = True
        Me.b_tech.BorderHoverColor = System.Drawing.Color.Red
        Me.b_tech.BorderNormal = True
        Me.b_tech.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_tech.ButtonType = Lybra.Forms.Controls.HoverGradientButton.HoverButtonType.ckeckButton
        Me.b_tech.ForeColor = System.Drawing.Color.Blue
        Me.b_tech.HoverForeColor = System.Drawing.Color.Empty
        Me.b_tech.Image = CType(resources.GetObject("b_tech.Image"), System.Drawing.Image)
        Me.b_tech.ImageSelected = CType(resources.GetObject("b_tech.ImageSelected"), System.Drawing.Image)
        Me.b_tech.Location = New System.Drawing.Point(4, 230)
        Me.b_tech.Name = "b_tech"
        Me.b_tech.OptionGroup = 1
        Me.b_tech.Size = New System.Drawing.Size(152, 20)
        Me.b_tech.TabIndex = 67
        Me.b_tech.Text = "        Save tech. column"
        Me.b_tech.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_mem
        '
        Me.b_mem.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_mem.BorderHover = True
        Me.b_mem.BorderHoverColor = System.Drawing.Color.Red
        Me.b_mem.BorderNormal = True
        Me.b_mem.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_mem.ButtonType = Lybra.Forms.Controls.HoverGradientButton.HoverButtonType.ckeckButton
        Me.b_mem.ForeColor = System.Drawing.Color.Blue
        Me.b_mem.HoverForeColor = System.Drawing.Color.Empty
        Me.b_mem.Image = CType(resources.GetObject("b_mem.Image"), System.Drawing.Image)
        Me.b_mem.ImageSelected = CType(resources.GetObject("b_mem.ImageSelected"), System.Drawing.Image)
        Me.b_mem.Location = New System.Drawing.Point(4, 254)
        Me.b_mem.Name = "b_mem"
        Me.b_mem.OptionGroup = 1
        Me.b_mem.Size = New System.Drawing.Size(152, 20)
        Me.b_mem.TabIndex = 68
        Me.b_mem.Text = "        Save position column"
        Me.b_mem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b_dupli
        '
        Me.b_dupli.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b_dupli.BorderHover = True
        Me.b_dupli.BorderHoverColor = System.Drawing.Color.Red
        Me.b_dupli.BorderNormal = True
        Me.b_dupli.BorderNormalColor = System.Drawing.Color.Blue
        Me.b_dupli.ButtonType = Lybra.Forms.Controls.HoverGradientButton.HoverButtonType.ckeckButton
        Me.b_dupli.ForeColor = System.Drawing.Color.Blue
        Me.b_dupli.HoverForeColor = System.Drawing.Color.Empty
        Me.b_dupli.Image = CType(resources.GetObject("b_dupli.Image"), System.Drawing.Image)
        Me.b_dupli.ImageSelected = CType(resources.GetObject("b_dupli.ImageSelected"), System.Drawing.Image)
        Me.b_dupli.Location = New System.Drawing.Point(4, 278)
        Me.b_dupli.Name = "b_dupli"
        Me.b_dupli.OptionGroup = 1
        Me.b_dupli.Size = New System.Drawing.Size(152, 20)
        Me.b_dupli.TabIndex = 69
        Me.b_dupli.Text = "        Save duplicates column"
        Me.b_dupli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b__ver_tabla_duplicados
        '
        Me.b__ver_tabla_duplicados.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.b__ver_tabla_duplicados.BorderHover = True
        Me.b__ver_tabla_duplicados.BorderHoverColor = System.Drawing.Color.Red
        Me.b__ver_tabla_duplicados.BorderNormal = True
        Me.b__ver_tabla_duplicados.BorderNormalColor = System.Drawing.Color.Blue
        Me.b__ver_tabla_duplicados.ForeColor = System.Drawing.Color.Blue
        Me.b__ver_tabla_duplicados.HoverForeColor = System.Drawing.Color.Empty
        Me.b__ver_tabla_duplicados.Image = CType(resources.GetObject("b__ver_tabla_duplicados.Image"), System.Drawing.Image)
        Me.b__ver_tabla_duplicados.ImageSelected = CType(resources.GetObject("b__ver_tabla_duplicados.ImageSelected"), System.Drawing.Image)
        Me.b__ver_tabla_duplicados.Location = New System.Drawing.Point(4, 101)
        Me.b__ver_tabla_duplicados.Name = "b__ver_tabla_duplicados"
        Me.b__ver_tabla_duplicados.OptionGroup = 1
        Me.b__ver_tabla_duplicados.Size = New System.Drawing.Size(152, 20)
        Me.b__ver_tabla_duplicados.TabIndex = 71
        Me.b__ver_tabla_duplicados.Text = "        Delete duplicates"
        Me.b__ver_tabla_duplicados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GradientPanelXP1
        '
        Me.GradientPanelXP1.BackColor1 = System.Drawing.Color.White
        Me.GradientPanelXP1.BackColor2 = System.Drawing.Color.White
        Me.GradientPanelXP1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GradientPanelXP1.Controls.Add(Me.LinkLabel1)
        Me.GradientPanelXP1.Controls.Add(Me.Label2)
        Me.GradientPanelXP1.Controls.Add(Me.Label1)
        Me.GradientPanelXP1.Controls.Add(Me.cont_chips)
        Me.GradientPanelXP1.Controls.Add(Me.barra_progreso)
        Me.GradientPanelXP1.Controls.Add(Me.DataGrid1)
        Me.GradientPanelXP1.Controls.Add(Me.I_logo)
        Me.GradientPanelXP1.Controls.Add(Me.HoverButtonBand2)
        Me.GradientPanelXP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanelXP1.ForeColor = System.Drawing.Color.Blue
        Me.GradientPanelXP1.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GradientPanelXP1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanelXP1.Name = "GradientPanelXP1"
        Me.GradientPanelXP1.Size = New System.Drawing.Size(674, 424)
        Me.GradientPanelXP1.TabIndex = 52
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabel1.Location = New System.Drawing.Point(560, 365)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(96, 23)
        Me.LinkLabel1.TabIndex = 74
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "About us"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(560, 397)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Datatransfer v1.5"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(392, 381)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Count"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cont_chips
        '
        Me.cont_chips.BackColor = System.Drawing.Color.Transparent
        Me.cont_chips.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cont_chips.Location = New System.Drawing.Point(496, 381)
        Me.cont_chips.Name = "cont_chips"
        Me.cont_chips.Size = New System.Drawing.Size(40, 20)
        Me.cont_chips.TabIndex = 71
        Me.cont_chips.Text = "0"
        '
        'barra_progreso
        '
        Me.barra_progreso.Location = New System.Drawing.Point(301, 168)
        Me.barra_progreso.Name = "barra_progreso"
        Me.barra_progreso.Size = New System.Drawing.Size(245, 27)
        Me.barra_progreso.TabIndex = 70
        Me.barra_progreso.Visible = False
        '
        'I_logo
        '
        Me.I_logo.BackColor = System.Drawing.Color.Transparent
        Me.I_logo.ForeColor = System.Drawing.Color.Blue
        Me.I_logo.Image = My.Resources.Resources.letras_logo_nuevo340
        Me.I_logo.Location = New System.Drawing.Point(184, 365)
        Me.I_logo.Name = "I_logo"
        Me.I_logo.Size = New System.Drawing.Size(200, 50)
        Me.I_logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.I_logo.TabIndex = 66
        Me.I_logo.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(674, 424)
        Me.Controls.Add(Me.texto_aux)
        Me.Controls.Add(Me.GradientPanelXP1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data-Transfer"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HoverButtonBand2.ResumeLayout(False)
        Me.t_puerto.ResumeLayout(False)
        Me.GradientPanelXP1.ResumeLayout(False)
        CType(Me.I_logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
