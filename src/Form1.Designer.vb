<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.m_syntaxRichTextBox = New SyntaxHighlighter.SyntaxRichTextBox()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.txtDebug = New System.Windows.Forms.TextBox()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.PanelB7 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelB6 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelB5 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelB4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelB3 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelB2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PanelB1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PanelB0 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.AN0_ADC = New System.Windows.Forms.Label()
        Me.AN1_ADC = New System.Windows.Forms.Label()
        Me.AN0_V = New System.Windows.Forms.Label()
        Me.AN1_V = New System.Windows.Forms.Label()
        Me.PortB_7_dir = New System.Windows.Forms.Label()
        Me.PortB_6_dir = New System.Windows.Forms.Label()
        Me.PortB_5_dir = New System.Windows.Forms.Label()
        Me.PortB_4_dir = New System.Windows.Forms.Label()
        Me.PortB_3_dir = New System.Windows.Forms.Label()
        Me.PortB_2_dir = New System.Windows.Forms.Label()
        Me.PortB_1_dir = New System.Windows.Forms.Label()
        Me.PortB_0_dir = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBtn1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btnSoft4 = New System.Windows.Forms.Button()
        Me.btnSoft3 = New System.Windows.Forms.Button()
        Me.btnSoft2 = New System.Windows.Forms.Button()
        Me.btnSoft1 = New System.Windows.Forms.Button()
        Me.TimerBtn2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBtn4 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBtn3 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaricaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaConNomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnettiUSBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EseguiScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBoxPicC = New System.Windows.Forms.ToolStripComboBox()
        Me.INSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBoxMode = New System.Windows.Forms.ToolStripComboBox()
        Me.INFOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.STOPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostazioniPWMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsempiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_syntaxRichTextBox
        '
        Me.m_syntaxRichTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.m_syntaxRichTextBox.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_syntaxRichTextBox.Location = New System.Drawing.Point(13, 30)
        Me.m_syntaxRichTextBox.Name = "m_syntaxRichTextBox"
        Me.m_syntaxRichTextBox.Size = New System.Drawing.Size(470, 626)
        Me.m_syntaxRichTextBox.TabIndex = 2
        Me.m_syntaxRichTextBox.Text = " public void main()" & Global.Microsoft.VisualBasic.ChrW(10) & "                {" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "}"
        '
        'LabelStatus
        '
        Me.LabelStatus.Location = New System.Drawing.Point(759, 103)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(223, 16)
        Me.LabelStatus.TabIndex = 4
        Me.LabelStatus.Text = "Non Connesso"
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDebug
        '
        Me.txtDebug.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDebug.BackColor = System.Drawing.Color.White
        Me.txtDebug.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDebug.Location = New System.Drawing.Point(489, 97)
        Me.txtDebug.Multiline = True
        Me.txtDebug.Name = "txtDebug"
        Me.txtDebug.ReadOnly = True
        Me.txtDebug.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDebug.Size = New System.Drawing.Size(264, 468)
        Me.txtDebug.TabIndex = 6
        '
        'cmbPort
        '
        Me.cmbPort.BackColor = System.Drawing.Color.White
        Me.cmbPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(758, 122)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(116, 21)
        Me.cmbPort.TabIndex = 18
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(880, 120)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 23)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "Apri debug seriale"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        '
        'txtSerial
        '
        Me.txtSerial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSerial.BackColor = System.Drawing.Color.White
        Me.txtSerial.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerial.Location = New System.Drawing.Point(758, 148)
        Me.txtSerial.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSerial.Multiline = True
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSerial.Size = New System.Drawing.Size(225, 417)
        Me.txtSerial.TabIndex = 20
        '
        'PanelB7
        '
        Me.PanelB7.Location = New System.Drawing.Point(537, 50)
        Me.PanelB7.Name = "PanelB7"
        Me.PanelB7.Size = New System.Drawing.Size(16, 16)
        Me.PanelB7.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(537, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 12)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "7"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(559, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 12)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "6"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelB6
        '
        Me.PanelB6.Location = New System.Drawing.Point(559, 50)
        Me.PanelB6.Name = "PanelB6"
        Me.PanelB6.Size = New System.Drawing.Size(16, 16)
        Me.PanelB6.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(581, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 12)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "5"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelB5
        '
        Me.PanelB5.Location = New System.Drawing.Point(581, 50)
        Me.PanelB5.Name = "PanelB5"
        Me.PanelB5.Size = New System.Drawing.Size(16, 16)
        Me.PanelB5.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(603, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 12)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelB4
        '
        Me.PanelB4.Location = New System.Drawing.Point(603, 50)
        Me.PanelB4.Name = "PanelB4"
        Me.PanelB4.Size = New System.Drawing.Size(16, 16)
        Me.PanelB4.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(625, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelB3
        '
        Me.PanelB3.Location = New System.Drawing.Point(625, 50)
        Me.PanelB3.Name = "PanelB3"
        Me.PanelB3.Size = New System.Drawing.Size(16, 16)
        Me.PanelB3.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(647, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 12)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelB2
        '
        Me.PanelB2.Location = New System.Drawing.Point(647, 50)
        Me.PanelB2.Name = "PanelB2"
        Me.PanelB2.Size = New System.Drawing.Size(16, 16)
        Me.PanelB2.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(668, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 12)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "1"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelB1
        '
        Me.PanelB1.Location = New System.Drawing.Point(668, 50)
        Me.PanelB1.Name = "PanelB1"
        Me.PanelB1.Size = New System.Drawing.Size(16, 16)
        Me.PanelB1.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(690, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 12)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "0"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelB0
        '
        Me.PanelB0.Location = New System.Drawing.Point(690, 50)
        Me.PanelB0.Name = "PanelB0"
        Me.PanelB0.Size = New System.Drawing.Size(16, 16)
        Me.PanelB0.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(727, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 12)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "AN0"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(764, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 12)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "AN1"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AN0_ADC
        '
        Me.AN0_ADC.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AN0_ADC.Location = New System.Drawing.Point(727, 54)
        Me.AN0_ADC.Name = "AN0_ADC"
        Me.AN0_ADC.Size = New System.Drawing.Size(31, 12)
        Me.AN0_ADC.TabIndex = 31
        Me.AN0_ADC.Text = "0"
        Me.AN0_ADC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AN1_ADC
        '
        Me.AN1_ADC.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AN1_ADC.Location = New System.Drawing.Point(764, 54)
        Me.AN1_ADC.Name = "AN1_ADC"
        Me.AN1_ADC.Size = New System.Drawing.Size(31, 12)
        Me.AN1_ADC.TabIndex = 32
        Me.AN1_ADC.Text = "0"
        Me.AN1_ADC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AN0_V
        '
        Me.AN0_V.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AN0_V.Location = New System.Drawing.Point(727, 75)
        Me.AN0_V.Name = "AN0_V"
        Me.AN0_V.Size = New System.Drawing.Size(31, 12)
        Me.AN0_V.TabIndex = 33
        Me.AN0_V.Text = "0"
        Me.AN0_V.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AN1_V
        '
        Me.AN1_V.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AN1_V.Location = New System.Drawing.Point(764, 75)
        Me.AN1_V.Name = "AN1_V"
        Me.AN1_V.Size = New System.Drawing.Size(31, 12)
        Me.AN1_V.TabIndex = 34
        Me.AN1_V.Text = "0"
        Me.AN1_V.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PortB_7_dir
        '
        Me.PortB_7_dir.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortB_7_dir.Location = New System.Drawing.Point(537, 69)
        Me.PortB_7_dir.Name = "PortB_7_dir"
        Me.PortB_7_dir.Size = New System.Drawing.Size(16, 12)
        Me.PortB_7_dir.TabIndex = 35
        Me.PortB_7_dir.Text = "."
        Me.PortB_7_dir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PortB_6_dir
        '
        Me.PortB_6_dir.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortB_6_dir.Location = New System.Drawing.Point(559, 69)
        Me.PortB_6_dir.Name = "PortB_6_dir"
        Me.PortB_6_dir.Size = New System.Drawing.Size(16, 12)
        Me.PortB_6_dir.TabIndex = 36
        Me.PortB_6_dir.Text = "."
        Me.PortB_6_dir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PortB_5_dir
        '
        Me.PortB_5_dir.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortB_5_dir.Location = New System.Drawing.Point(581, 69)
        Me.PortB_5_dir.Name = "PortB_5_dir"
        Me.PortB_5_dir.Size = New System.Drawing.Size(16, 12)
        Me.PortB_5_dir.TabIndex = 37
        Me.PortB_5_dir.Text = "."
        Me.PortB_5_dir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PortB_4_dir
        '
        Me.PortB_4_dir.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortB_4_dir.Location = New System.Drawing.Point(603, 69)
        Me.PortB_4_dir.Name = "PortB_4_dir"
        Me.PortB_4_dir.Size = New System.Drawing.Size(16, 12)
        Me.PortB_4_dir.TabIndex = 38
        Me.PortB_4_dir.Text = "."
        Me.PortB_4_dir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PortB_3_dir
        '
        Me.PortB_3_dir.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortB_3_dir.Location = New System.Drawing.Point(625, 69)
        Me.PortB_3_dir.Name = "PortB_3_dir"
        Me.PortB_3_dir.Size = New System.Drawing.Size(16, 12)
        Me.PortB_3_dir.TabIndex = 39
        Me.PortB_3_dir.Text = "."
        Me.PortB_3_dir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PortB_2_dir
        '
        Me.PortB_2_dir.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortB_2_dir.Location = New System.Drawing.Point(647, 69)
        Me.PortB_2_dir.Name = "PortB_2_dir"
        Me.PortB_2_dir.Size = New System.Drawing.Size(16, 12)
        Me.PortB_2_dir.TabIndex = 40
        Me.PortB_2_dir.Text = "."
        Me.PortB_2_dir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PortB_1_dir
        '
        Me.PortB_1_dir.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortB_1_dir.Location = New System.Drawing.Point(668, 69)
        Me.PortB_1_dir.Name = "PortB_1_dir"
        Me.PortB_1_dir.Size = New System.Drawing.Size(16, 12)
        Me.PortB_1_dir.TabIndex = 41
        Me.PortB_1_dir.Text = "."
        Me.PortB_1_dir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PortB_0_dir
        '
        Me.PortB_0_dir.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortB_0_dir.Location = New System.Drawing.Point(690, 69)
        Me.PortB_0_dir.Name = "PortB_0_dir"
        Me.PortB_0_dir.Size = New System.Drawing.Size(16, 12)
        Me.PortB_0_dir.TabIndex = 42
        Me.PortB_0_dir.Text = "."
        Me.PortB_0_dir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(500, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 12)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "PORTB"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 250
        '
        'TimerBtn1
        '
        Me.TimerBtn1.Interval = 250
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.btnSoft4)
        Me.GroupBox1.Controls.Add(Me.btnSoft3)
        Me.GroupBox1.Controls.Add(Me.btnSoft2)
        Me.GroupBox1.Controls.Add(Me.btnSoft1)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(502, 571)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(302, 85)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Soft keys"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(237, 52)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(59, 20)
        Me.NumericUpDown2.TabIndex = 60
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(237, 20)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(59, 20)
        Me.NumericUpDown1.TabIndex = 59
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(191, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Value2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(191, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = "Value1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.Location = New System.Drawing.Point(84, 48)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(68, 24)
        Me.CheckBox2.TabIndex = 54
        Me.CheckBox2.Text = "Switch 2"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox1.Location = New System.Drawing.Point(10, 49)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(68, 24)
        Me.CheckBox1.TabIndex = 53
        Me.CheckBox1.Text = "Switch 1"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'btnSoft4
        '
        Me.btnSoft4.Location = New System.Drawing.Point(121, 19)
        Me.btnSoft4.Name = "btnSoft4"
        Me.btnSoft4.Size = New System.Drawing.Size(31, 23)
        Me.btnSoft4.TabIndex = 52
        Me.btnSoft4.Text = "&4"
        Me.btnSoft4.UseVisualStyleBackColor = True
        '
        'btnSoft3
        '
        Me.btnSoft3.Location = New System.Drawing.Point(84, 19)
        Me.btnSoft3.Name = "btnSoft3"
        Me.btnSoft3.Size = New System.Drawing.Size(31, 23)
        Me.btnSoft3.TabIndex = 51
        Me.btnSoft3.Text = "&3"
        Me.btnSoft3.UseVisualStyleBackColor = True
        '
        'btnSoft2
        '
        Me.btnSoft2.Location = New System.Drawing.Point(47, 19)
        Me.btnSoft2.Name = "btnSoft2"
        Me.btnSoft2.Size = New System.Drawing.Size(31, 23)
        Me.btnSoft2.TabIndex = 50
        Me.btnSoft2.Text = "&2"
        Me.btnSoft2.UseVisualStyleBackColor = True
        '
        'btnSoft1
        '
        Me.btnSoft1.Location = New System.Drawing.Point(10, 19)
        Me.btnSoft1.Name = "btnSoft1"
        Me.btnSoft1.Size = New System.Drawing.Size(31, 23)
        Me.btnSoft1.TabIndex = 49
        Me.btnSoft1.Text = "&1"
        Me.btnSoft1.UseVisualStyleBackColor = True
        '
        'TimerBtn2
        '
        Me.TimerBtn2.Interval = 250
        '
        'TimerBtn4
        '
        Me.TimerBtn4.Interval = 250
        '
        'TimerBtn3
        '
        Me.TimerBtn3.Interval = 250
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ConnettiUSBToolStripMenuItem, Me.EseguiScriptToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripComboBoxPicC, Me.INSToolStripMenuItem, Me.ToolStripSeparator1, Me.ToolStripComboBoxMode, Me.INFOToolStripMenuItem, Me.STOPToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(994, 27)
        Me.MenuStrip1.TabIndex = 53
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaricaToolStripMenuItem, Me.SalvaToolStripMenuItem, Me.SalvaConNomeToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 23)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CaricaToolStripMenuItem
        '
        Me.CaricaToolStripMenuItem.Name = "CaricaToolStripMenuItem"
        Me.CaricaToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.CaricaToolStripMenuItem.Text = "Carica"
        '
        'SalvaToolStripMenuItem
        '
        Me.SalvaToolStripMenuItem.Name = "SalvaToolStripMenuItem"
        Me.SalvaToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SalvaToolStripMenuItem.Text = "Salva"
        '
        'SalvaConNomeToolStripMenuItem
        '
        Me.SalvaConNomeToolStripMenuItem.Name = "SalvaConNomeToolStripMenuItem"
        Me.SalvaConNomeToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SalvaConNomeToolStripMenuItem.Text = "Salva con nome"
        '
        'ConnettiUSBToolStripMenuItem
        '
        Me.ConnettiUSBToolStripMenuItem.Name = "ConnettiUSBToolStripMenuItem"
        Me.ConnettiUSBToolStripMenuItem.Size = New System.Drawing.Size(89, 23)
        Me.ConnettiUSBToolStripMenuItem.Text = "Connetti USB"
        '
        'EseguiScriptToolStripMenuItem
        '
        Me.EseguiScriptToolStripMenuItem.Enabled = False
        Me.EseguiScriptToolStripMenuItem.Name = "EseguiScriptToolStripMenuItem"
        Me.EseguiScriptToolStripMenuItem.Size = New System.Drawing.Size(86, 23)
        Me.EseguiScriptToolStripMenuItem.Text = "Esegui Script"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripComboBoxPicC
        '
        Me.ToolStripComboBoxPicC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxPicC.Items.AddRange(New Object() {"== 1 WIRE =======", "Ow_Write(x);", "Ow_Read();", "Ow_Reset();", "== I2C =======", "I2C_Start();", "I2C_Rd(x);", "I2C_Wr(x);", "I2C_Stop();", "== LCD =======", "LCD_Init();", "LCD_Clear();", "LCD_Char(r,c,x);", "LCD_String(r,c,s);", "== MCU =======", "PORTB_Set(x);", "PORTB_Get();", "PORTB_Pin_Input(x);", "PORTB_Pin_Output(x);", "PORTB_Pin_Set(x);", "PORTB_Pin_Clear(x);", "PORTA_GetADCs();", "GetInfos();", "LOG(xstr);", "== OOK =======", "OOK_Init_Ex(x,x,x,x);", "OOK_Send(tbit_100us,array);", "== PWM =======", "Pwm_Init(3);", "Pwm_Init(5);", "Pwm_Init(10);", "Pwm_Init(15);", "Pwm_Init(20);", "Pwm_Init(30);", "Pwm_Init(48);", "Pwm_Init(50);", "Pwm_Init(100);", "Pwm_Init(150);", "Pwm_Init(200);", "Pwm_Init(400);", "Pwm_Init(500);", "Pwm_Init(1000);", "Pwm_Change_Duty(50);", "Pwm_Start();", "Pwm_Stop();", "Pwm_Init_Ex(x,x,x,x);", "== retVal =======", "I2C_retVal;", "SPI_retVal;", "OW_retVal;", "OW_resetVal;", "TRISB_value;", "PORTB_value;", "AN0_value;", "AN1_value;", "Soft_Push_Button_1", "Soft_Push_Button_2", "Soft_Push_Button_3", "Soft_Push_Button_4", "Soft_Switch_1", "Soft_Switch_2", "Soft_Value_1", "Soft_Value_2", "== SERVO =======", "Servo_Init();", "Servo_Stop();", "Servo_Set(angMin,angMax,tmin,tMax);", "Servo_Angle(x);", "Servo_RawTime(x);", "== SPI =======", "SPI_Wr(x,1);", "SPI_Rd(0,1);", "== UI =======", "DEBUG(eti,x);", "DOEVENTS();", "Input_Box(title);"})
        Me.ToolStripComboBoxPicC.Name = "ToolStripComboBoxPicC"
        Me.ToolStripComboBoxPicC.Size = New System.Drawing.Size(121, 23)
        '
        'INSToolStripMenuItem
        '
        Me.INSToolStripMenuItem.Name = "INSToolStripMenuItem"
        Me.INSToolStripMenuItem.Size = New System.Drawing.Size(37, 23)
        Me.INSToolStripMenuItem.Text = "INS"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripComboBoxMode
        '
        Me.ToolStripComboBoxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxMode.Items.AddRange(New Object() {"One Shot", "Loop"})
        Me.ToolStripComboBoxMode.Name = "ToolStripComboBoxMode"
        Me.ToolStripComboBoxMode.Size = New System.Drawing.Size(121, 23)
        '
        'INFOToolStripMenuItem
        '
        Me.INFOToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.INFOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformazioniToolStripMenuItem, Me.ManualeToolStripMenuItem, Me.ImpostazioniPWMToolStripMenuItem, Me.EsempiToolStripMenuItem})
        Me.INFOToolStripMenuItem.Name = "INFOToolStripMenuItem"
        Me.INFOToolStripMenuItem.Size = New System.Drawing.Size(24, 23)
        Me.INFOToolStripMenuItem.Text = "?"
        '
        'STOPToolStripMenuItem
        '
        Me.STOPToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.STOPToolStripMenuItem.Name = "STOPToolStripMenuItem"
        Me.STOPToolStripMenuItem.Size = New System.Drawing.Size(54, 23)
        Me.STOPToolStripMenuItem.Text = "STOP !"
        Me.STOPToolStripMenuItem.Visible = False
        '
        'InformazioniToolStripMenuItem
        '
        Me.InformazioniToolStripMenuItem.Name = "InformazioniToolStripMenuItem"
        Me.InformazioniToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.InformazioniToolStripMenuItem.Text = "Informazioni"
        '
        'ManualeToolStripMenuItem
        '
        Me.ManualeToolStripMenuItem.Name = "ManualeToolStripMenuItem"
        Me.ManualeToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ManualeToolStripMenuItem.Text = "Manuale"
        '
        'ImpostazioniPWMToolStripMenuItem
        '
        Me.ImpostazioniPWMToolStripMenuItem.Name = "ImpostazioniPWMToolStripMenuItem"
        Me.ImpostazioniPWMToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ImpostazioniPWMToolStripMenuItem.Text = "Impostazioni PWM"
        '
        'EsempiToolStripMenuItem
        '
        Me.EsempiToolStripMenuItem.Name = "EsempiToolStripMenuItem"
        Me.EsempiToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.EsempiToolStripMenuItem.Text = "Esempi"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(994, 672)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PortB_0_dir)
        Me.Controls.Add(Me.PortB_1_dir)
        Me.Controls.Add(Me.PortB_2_dir)
        Me.Controls.Add(Me.PortB_3_dir)
        Me.Controls.Add(Me.PortB_4_dir)
        Me.Controls.Add(Me.PortB_5_dir)
        Me.Controls.Add(Me.PortB_6_dir)
        Me.Controls.Add(Me.PortB_7_dir)
        Me.Controls.Add(Me.AN1_V)
        Me.Controls.Add(Me.AN0_V)
        Me.Controls.Add(Me.AN1_ADC)
        Me.Controls.Add(Me.AN0_ADC)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PanelB0)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PanelB1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PanelB2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PanelB3)
        Me.Controls.Add(Me.PanelB4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PanelB5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PanelB6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelB7)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.cmbPort)
        Me.Controls.Add(Me.txtDebug)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.m_syntaxRichTextBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PICC#USB"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents m_syntaxRichTextBox As SyntaxHighlighter.SyntaxRichTextBox
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents txtDebug As System.Windows.Forms.TextBox
    Friend WithEvents cmbPort As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents PanelB7 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanelB6 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelB5 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelB4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PanelB3 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PanelB2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanelB1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PanelB0 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents AN0_ADC As System.Windows.Forms.Label
    Friend WithEvents AN1_ADC As System.Windows.Forms.Label
    Friend WithEvents AN0_V As System.Windows.Forms.Label
    Friend WithEvents AN1_V As System.Windows.Forms.Label
    Friend WithEvents PortB_7_dir As System.Windows.Forms.Label
    Friend WithEvents PortB_6_dir As System.Windows.Forms.Label
    Friend WithEvents PortB_5_dir As System.Windows.Forms.Label
    Friend WithEvents PortB_4_dir As System.Windows.Forms.Label
    Friend WithEvents PortB_3_dir As System.Windows.Forms.Label
    Friend WithEvents PortB_2_dir As System.Windows.Forms.Label
    Friend WithEvents PortB_1_dir As System.Windows.Forms.Label
    Friend WithEvents PortB_0_dir As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimerBtn1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSoft1 As System.Windows.Forms.Button
    Friend WithEvents btnSoft4 As System.Windows.Forms.Button
    Friend WithEvents btnSoft3 As System.Windows.Forms.Button
    Friend WithEvents btnSoft2 As System.Windows.Forms.Button
    Friend WithEvents TimerBtn2 As System.Windows.Forms.Timer
    Friend WithEvents TimerBtn4 As System.Windows.Forms.Timer
    Friend WithEvents TimerBtn3 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaricaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaConNomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnettiUSBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EseguiScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBoxPicC As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents INSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripComboBoxMode As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents INFOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents STOPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostazioniPWMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsempiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
