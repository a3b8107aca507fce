<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DelIndiFam
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DelIndiFam))
        Me.grpGedDatei = New System.Windows.Forms.GroupBox()
        Me.cmdEditTxtN = New System.Windows.Forms.Button()
        Me.cmdEditGed = New System.Windows.Forms.Button()
        Me.lblGedFileNew = New System.Windows.Forms.Label()
        Me.lblGedNeu = New System.Windows.Forms.Label()
        Me.txtGedDatei = New System.Windows.Forms.TextBox()
        Me.cmdGedLade = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssLabelB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.lblCopyR = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblExplain1 = New System.Windows.Forms.Label()
        Me.fileLade = New System.Windows.Forms.OpenFileDialog()
        Me.cmdEditLog = New System.Windows.Forms.Button()
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.tabBase = New System.Windows.Forms.TabPage()
        Me.grpDate = New System.Windows.Forms.GroupBox()
        Me.rdbDelBC = New System.Windows.Forms.RadioButton()
        Me.rdbBereich = New System.Windows.Forms.RadioButton()
        Me.chkDelD_B = New System.Windows.Forms.CheckBox()
        Me.chkAddEliPart = New System.Windows.Forms.CheckBox()
        Me.pnlNameEliPart = New System.Windows.Forms.Panel()
        Me.cmbDateEliPart = New System.Windows.Forms.ComboBox()
        Me.cmbNameEliPart = New System.Windows.Forms.ComboBox()
        Me.lblDateEliPart = New System.Windows.Forms.Label()
        Me.lblNameEliPart = New System.Windows.Forms.Label()
        Me.chkListDelRec = New System.Windows.Forms.CheckBox()
        Me.lblDateForm = New System.Windows.Forms.Label()
        Me.chkListNoDateRec = New System.Windows.Forms.CheckBox()
        Me.chkDelFam2 = New System.Windows.Forms.CheckBox()
        Me.lblExplDateBC = New System.Windows.Forms.Label()
        Me.lblExplDate = New System.Windows.Forms.Label()
        Me.pnlDate = New System.Windows.Forms.Panel()
        Me.lblMh = New System.Windows.Forms.Label()
        Me.lblDh = New System.Windows.Forms.Label()
        Me.lblBh = New System.Windows.Forms.Label()
        Me.txtDateDl = New System.Windows.Forms.TextBox()
        Me.lblMl = New System.Windows.Forms.Label()
        Me.lblDl = New System.Windows.Forms.Label()
        Me.lblBl = New System.Windows.Forms.Label()
        Me.txtDateBh = New System.Windows.Forms.TextBox()
        Me.txtDateBl = New System.Windows.Forms.TextBox()
        Me.txtDateMh = New System.Windows.Forms.TextBox()
        Me.chkMarr = New System.Windows.Forms.CheckBox()
        Me.txtDateMl = New System.Windows.Forms.TextBox()
        Me.chkDeat = New System.Windows.Forms.CheckBox()
        Me.txtDateDh = New System.Windows.Forms.TextBox()
        Me.chkBirt = New System.Windows.Forms.CheckBox()
        Me.tabExpl = New System.Windows.Forms.TabPage()
        Me.lblGenExpl24 = New System.Windows.Forms.Label()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.cmdNeu = New System.Windows.Forms.Button()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.grpGedDatei.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabMain.SuspendLayout()
        Me.tabBase.SuspendLayout()
        Me.grpDate.SuspendLayout()
        Me.pnlNameEliPart.SuspendLayout()
        Me.pnlDate.SuspendLayout()
        Me.tabExpl.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGedDatei
        '
        Me.grpGedDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGedDatei.Controls.Add(Me.cmdEditTxtN)
        Me.grpGedDatei.Controls.Add(Me.cmdEditGed)
        Me.grpGedDatei.Controls.Add(Me.lblGedFileNew)
        Me.grpGedDatei.Controls.Add(Me.lblGedNeu)
        Me.grpGedDatei.Controls.Add(Me.txtGedDatei)
        Me.grpGedDatei.Controls.Add(Me.cmdGedLade)
        Me.grpGedDatei.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpGedDatei.Location = New System.Drawing.Point(12, 58)
        Me.grpGedDatei.Name = "grpGedDatei"
        Me.grpGedDatei.Size = New System.Drawing.Size(610, 80)
        Me.grpGedDatei.TabIndex = 11
        Me.grpGedDatei.TabStop = False
        Me.grpGedDatei.Text = "Verarbeite ged Datei"
        '
        'cmdEditTxtN
        '
        Me.cmdEditTxtN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditTxtN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditTxtN.Location = New System.Drawing.Point(566, 47)
        Me.cmdEditTxtN.Name = "cmdEditTxtN"
        Me.cmdEditTxtN.Size = New System.Drawing.Size(35, 24)
        Me.cmdEditTxtN.TabIndex = 9
        Me.cmdEditTxtN.Text = "Edit"
        Me.cmdEditTxtN.UseVisualStyleBackColor = True
        '
        'cmdEditGed
        '
        Me.cmdEditGed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditGed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditGed.Location = New System.Drawing.Point(566, 14)
        Me.cmdEditGed.Name = "cmdEditGed"
        Me.cmdEditGed.Size = New System.Drawing.Size(35, 24)
        Me.cmdEditGed.TabIndex = 8
        Me.cmdEditGed.Text = "Edit"
        Me.cmdEditGed.UseVisualStyleBackColor = True
        '
        'lblGedFileNew
        '
        Me.lblGedFileNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGedFileNew.Location = New System.Drawing.Point(24, 56)
        Me.lblGedFileNew.Name = "lblGedFileNew"
        Me.lblGedFileNew.Size = New System.Drawing.Size(533, 16)
        Me.lblGedFileNew.TabIndex = 7
        Me.lblGedFileNew.Text = "..."
        '
        'lblGedNeu
        '
        Me.lblGedNeu.AutoSize = True
        Me.lblGedNeu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGedNeu.Location = New System.Drawing.Point(16, 40)
        Me.lblGedNeu.Name = "lblGedNeu"
        Me.lblGedNeu.Size = New System.Drawing.Size(170, 13)
        Me.lblGedNeu.TabIndex = 6
        Me.lblGedNeu.Text = "Ergebnis-Datei - gespeichert unter:"
        '
        'txtGedDatei
        '
        Me.txtGedDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGedDatei.Location = New System.Drawing.Point(13, 15)
        Me.txtGedDatei.Name = "txtGedDatei"
        Me.txtGedDatei.ReadOnly = True
        Me.txtGedDatei.Size = New System.Drawing.Size(512, 20)
        Me.txtGedDatei.TabIndex = 3
        Me.txtGedDatei.TabStop = False
        Me.txtGedDatei.WordWrap = False
        '
        'cmdGedLade
        '
        Me.cmdGedLade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGedLade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGedLade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGedLade.Image = CType(resources.GetObject("cmdGedLade.Image"), System.Drawing.Image)
        Me.cmdGedLade.Location = New System.Drawing.Point(534, 14)
        Me.cmdGedLade.Name = "cmdGedLade"
        Me.cmdGedLade.Size = New System.Drawing.Size(23, 24)
        Me.cmdGedLade.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssLabel, Me.tssLabelB})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 429)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(664, 22)
        Me.StatusStrip1.TabIndex = 60
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssLabel
        '
        Me.tssLabel.Name = "tssLabel"
        Me.tssLabel.Size = New System.Drawing.Size(0, 17)
        '
        'tssLabelB
        '
        Me.tssLabelB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tssLabelB.Name = "tssLabelB"
        Me.tssLabelB.Size = New System.Drawing.Size(62, 17)
        Me.tssLabelB.Text = "Message1"
        Me.tssLabelB.Visible = False
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(250, 386)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(90, 24)
        Me.cmdStart.TabIndex = 55
        Me.cmdStart.Text = "&Start"
        '
        'lblCopyR
        '
        Me.lblCopyR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCopyR.AutoSize = True
        Me.lblCopyR.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyR.Location = New System.Drawing.Point(4, 413)
        Me.lblCopyR.Name = "lblCopyR"
        Me.lblCopyR.Size = New System.Drawing.Size(135, 12)
        Me.lblCopyR.TabIndex = 59
        Me.lblCopyR.Text = "©  Alex Example,  2017-2021"
        Me.lblCopyR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(559, 386)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 24)
        Me.cmdClose.TabIndex = 57
        Me.cmdClose.Text = "S&chließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(525, 413)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(136, 14)
        Me.lblVersion.TabIndex = 58
        Me.lblVersion.Text = "Version:"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblExplain1
        '
        Me.lblExplain1.Location = New System.Drawing.Point(12, 12)
        Me.lblExplain1.Name = "lblExplain1"
        Me.lblExplain1.Size = New System.Drawing.Size(616, 39)
        Me.lblExplain1.TabIndex = 62
        Me.lblExplain1.Text = resources.GetString("lblExplain1.Text")
        '
        'cmdEditLog
        '
        Me.cmdEditLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditLog.Location = New System.Drawing.Point(450, 386)
        Me.cmdEditLog.Name = "cmdEditLog"
        Me.cmdEditLog.Size = New System.Drawing.Size(63, 24)
        Me.cmdEditLog.TabIndex = 63
        Me.cmdEditLog.Text = "&Edit Log"
        Me.cmdEditLog.UseVisualStyleBackColor = True
        '
        'TabMain
        '
        Me.TabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabMain.Controls.Add(Me.tabBase)
        Me.TabMain.Controls.Add(Me.tabExpl)
        Me.TabMain.Location = New System.Drawing.Point(12, 33)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(642, 344)
        Me.TabMain.TabIndex = 64
        '
        'tabBase
        '
        Me.tabBase.BackColor = System.Drawing.SystemColors.Control
        Me.tabBase.Controls.Add(Me.grpDate)
        Me.tabBase.Controls.Add(Me.lblExplain1)
        Me.tabBase.Controls.Add(Me.grpGedDatei)
        Me.tabBase.Location = New System.Drawing.Point(4, 22)
        Me.tabBase.Name = "tabBase"
        Me.tabBase.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBase.Size = New System.Drawing.Size(634, 318)
        Me.tabBase.TabIndex = 0
        Me.tabBase.Text = " Basisdaten "
        '
        'grpDate
        '
        Me.grpDate.Controls.Add(Me.rdbDelBC)
        Me.grpDate.Controls.Add(Me.rdbBereich)
        Me.grpDate.Controls.Add(Me.chkDelD_B)
        Me.grpDate.Controls.Add(Me.chkAddEliPart)
        Me.grpDate.Controls.Add(Me.pnlNameEliPart)
        Me.grpDate.Controls.Add(Me.chkListDelRec)
        Me.grpDate.Controls.Add(Me.lblDateForm)
        Me.grpDate.Controls.Add(Me.chkListNoDateRec)
        Me.grpDate.Controls.Add(Me.chkDelFam2)
        Me.grpDate.Controls.Add(Me.lblExplDateBC)
        Me.grpDate.Controls.Add(Me.lblExplDate)
        Me.grpDate.Controls.Add(Me.pnlDate)
        Me.grpDate.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpDate.Location = New System.Drawing.Point(12, 140)
        Me.grpDate.Name = "grpDate"
        Me.grpDate.Size = New System.Drawing.Size(610, 168)
        Me.grpDate.TabIndex = 20
        Me.grpDate.TabStop = False
        Me.grpDate.Text = "Eliminiere die Datensätze  ..."
        '
        'rdbDelBC
        '
        Me.rdbDelBC.AutoSize = True
        Me.rdbDelBC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbDelBC.Location = New System.Drawing.Point(249, 17)
        Me.rdbDelBC.Name = "rdbDelBC"
        Me.rdbDelBC.Size = New System.Drawing.Size(172, 17)
        Me.rdbDelBC.TabIndex = 103
        Me.rdbDelBC.Text = "mit Datum vor Christus B.C./BC"
        Me.rdbDelBC.UseVisualStyleBackColor = True
        '
        'rdbBereich
        '
        Me.rdbBereich.AutoSize = True
        Me.rdbBereich.Checked = True
        Me.rdbBereich.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbBereich.Location = New System.Drawing.Point(13, 17)
        Me.rdbBereich.Name = "rdbBereich"
        Me.rdbBereich.Size = New System.Drawing.Size(159, 17)
        Me.rdbBereich.TabIndex = 103
        Me.rdbBereich.TabStop = True
        Me.rdbBereich.Text = "entsprechend Datumbereich"
        Me.rdbBereich.UseVisualStyleBackColor = True
        '
        'chkDelD_B
        '
        Me.chkDelD_B.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDelD_B.AutoSize = True
        Me.chkDelD_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDelD_B.Location = New System.Drawing.Point(313, 66)
        Me.chkDelD_B.Name = "chkDelD_B"
        Me.chkDelD_B.Size = New System.Drawing.Size(289, 17)
        Me.chkDelD_B.TabIndex = 101
        Me.chkDelD_B.Text = "lösche INDI wenn DEAT < BIRT (DATE nur JJJJ.00.00)"
        Me.chkDelD_B.UseVisualStyleBackColor = True
        '
        'chkAddEliPart
        '
        Me.chkAddEliPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAddEliPart.AutoSize = True
        Me.chkAddEliPart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAddEliPart.Location = New System.Drawing.Point(313, 105)
        Me.chkAddEliPart.Name = "chkAddEliPart"
        Me.chkAddEliPart.Size = New System.Drawing.Size(184, 17)
        Me.chkAddEliPart.TabIndex = 97
        Me.chkAddEliPart.Text = "zufügen elimin Partner mit Form ..."
        Me.chkAddEliPart.UseVisualStyleBackColor = True
        '
        'pnlNameEliPart
        '
        Me.pnlNameEliPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlNameEliPart.Controls.Add(Me.cmbDateEliPart)
        Me.pnlNameEliPart.Controls.Add(Me.cmbNameEliPart)
        Me.pnlNameEliPart.Controls.Add(Me.lblDateEliPart)
        Me.pnlNameEliPart.Controls.Add(Me.lblNameEliPart)
        Me.pnlNameEliPart.Enabled = False
        Me.pnlNameEliPart.Location = New System.Drawing.Point(332, 121)
        Me.pnlNameEliPart.Name = "pnlNameEliPart"
        Me.pnlNameEliPart.Size = New System.Drawing.Size(270, 25)
        Me.pnlNameEliPart.TabIndex = 100
        '
        'cmbDateEliPart
        '
        Me.cmbDateEliPart.FormattingEnabled = True
        Me.cmbDateEliPart.Items.AddRange(New Object() {"Original DATE", "TT.MM.JJJJ"})
        Me.cmbDateEliPart.Location = New System.Drawing.Point(176, 1)
        Me.cmbDateEliPart.Name = "cmbDateEliPart"
        Me.cmbDateEliPart.Size = New System.Drawing.Size(91, 21)
        Me.cmbDateEliPart.TabIndex = 99
        Me.cmbDateEliPart.Text = "Original DATE"
        '
        'cmbNameEliPart
        '
        Me.cmbNameEliPart.FormattingEnabled = True
        Me.cmbNameEliPart.Items.AddRange(New Object() {"VN NN", "NN, VN"})
        Me.cmbNameEliPart.Location = New System.Drawing.Point(48, 1)
        Me.cmbNameEliPart.Name = "cmbNameEliPart"
        Me.cmbNameEliPart.Size = New System.Drawing.Size(62, 21)
        Me.cmbNameEliPart.TabIndex = 99
        Me.cmbNameEliPart.Text = "NN,VN"
        '
        'lblDateEliPart
        '
        Me.lblDateEliPart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateEliPart.Location = New System.Drawing.Point(116, 4)
        Me.lblDateEliPart.Name = "lblDateEliPart"
        Me.lblDateEliPart.Size = New System.Drawing.Size(58, 13)
        Me.lblDateEliPart.TabIndex = 98
        Me.lblDateEliPart.Text = "Datum:"
        Me.lblDateEliPart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNameEliPart
        '
        Me.lblNameEliPart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNameEliPart.Location = New System.Drawing.Point(3, 4)
        Me.lblNameEliPart.Name = "lblNameEliPart"
        Me.lblNameEliPart.Size = New System.Drawing.Size(44, 13)
        Me.lblNameEliPart.TabIndex = 98
        Me.lblNameEliPart.Text = "Name:"
        Me.lblNameEliPart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkListDelRec
        '
        Me.chkListDelRec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkListDelRec.AutoSize = True
        Me.chkListDelRec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkListDelRec.Location = New System.Drawing.Point(12, 127)
        Me.chkListDelRec.Name = "chkListDelRec"
        Me.chkListDelRec.Size = New System.Drawing.Size(150, 17)
        Me.chkListDelRec.TabIndex = 77
        Me.chkListDelRec.Text = "liste gelöschte Datensätze"
        Me.chkListDelRec.UseVisualStyleBackColor = True
        '
        'lblDateForm
        '
        Me.lblDateForm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDateForm.AutoSize = True
        Me.lblDateForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateForm.Location = New System.Drawing.Point(59, 106)
        Me.lblDateForm.Name = "lblDateForm"
        Me.lblDateForm.Size = New System.Drawing.Size(237, 13)
        Me.lblDateForm.TabIndex = 96
        Me.lblDateForm.Text = "Je 2 Datumwerte angeben - Format: JJJJ.MM.TT"
        '
        'chkListNoDateRec
        '
        Me.chkListNoDateRec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkListNoDateRec.AutoSize = True
        Me.chkListNoDateRec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkListNoDateRec.Location = New System.Drawing.Point(12, 144)
        Me.chkListNoDateRec.Name = "chkListNoDateRec"
        Me.chkListNoDateRec.Size = New System.Drawing.Size(162, 17)
        Me.chkListNoDateRec.TabIndex = 77
        Me.chkListNoDateRec.Text = "liste Datensätze ohne Datum"
        Me.chkListNoDateRec.UseVisualStyleBackColor = True
        '
        'chkDelFam2
        '
        Me.chkDelFam2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDelFam2.AutoSize = True
        Me.chkDelFam2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDelFam2.Location = New System.Drawing.Point(313, 83)
        Me.chkDelFam2.Name = "chkDelFam2"
        Me.chkDelFam2.Size = New System.Drawing.Size(202, 17)
        Me.chkDelFam2.TabIndex = 78
        Me.chkDelFam2.Text = "lösche FAM Datensätze <2 Personen"
        Me.chkDelFam2.UseVisualStyleBackColor = True
        '
        'lblExplDateBC
        '
        Me.lblExplDateBC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblExplDateBC.AutoSize = True
        Me.lblExplDateBC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExplDateBC.Location = New System.Drawing.Point(310, 36)
        Me.lblExplDateBC.Name = "lblExplDateBC"
        Me.lblExplDateBC.Size = New System.Drawing.Size(259, 39)
        Me.lblExplDateBC.TabIndex = 0
        Me.lblExplDateBC.Text = "Gelöscht werden alle INDI und FAM Datensätze, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die bei BIRT CHR DEAT BURI u/o MARR ein Datum" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit B.C. oder BC haben"
        Me.lblExplDateBC.Visible = False
        '
        'lblExplDate
        '
        Me.lblExplDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblExplDate.AutoSize = True
        Me.lblExplDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExplDate.Location = New System.Drawing.Point(310, 36)
        Me.lblExplDate.Name = "lblExplDate"
        Me.lblExplDate.Size = New System.Drawing.Size(252, 26)
        Me.lblExplDate.TabIndex = 0
        Me.lblExplDate.Text = "Gelöscht werden alle außerhalb der Bereiche." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datensätze ohne Datumwert werden nicht gelöscht."
        '
        'pnlDate
        '
        Me.pnlDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlDate.Controls.Add(Me.lblMh)
        Me.pnlDate.Controls.Add(Me.lblDh)
        Me.pnlDate.Controls.Add(Me.lblBh)
        Me.pnlDate.Controls.Add(Me.txtDateDl)
        Me.pnlDate.Controls.Add(Me.lblMl)
        Me.pnlDate.Controls.Add(Me.lblDl)
        Me.pnlDate.Controls.Add(Me.lblBl)
        Me.pnlDate.Controls.Add(Me.txtDateBh)
        Me.pnlDate.Controls.Add(Me.txtDateBl)
        Me.pnlDate.Controls.Add(Me.txtDateMh)
        Me.pnlDate.Controls.Add(Me.chkMarr)
        Me.pnlDate.Controls.Add(Me.txtDateMl)
        Me.pnlDate.Controls.Add(Me.chkDeat)
        Me.pnlDate.Controls.Add(Me.txtDateDh)
        Me.pnlDate.Controls.Add(Me.chkBirt)
        Me.pnlDate.Location = New System.Drawing.Point(6, 37)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Size = New System.Drawing.Size(292, 86)
        Me.pnlDate.TabIndex = 102
        '
        'lblMh
        '
        Me.lblMh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMh.AutoSize = True
        Me.lblMh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMh.Location = New System.Drawing.Point(210, 48)
        Me.lblMh.Name = "lblMh"
        Me.lblMh.Size = New System.Drawing.Size(13, 13)
        Me.lblMh.TabIndex = 12
        Me.lblMh.Text = ">"
        '
        'lblDh
        '
        Me.lblDh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDh.AutoSize = True
        Me.lblDh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDh.Location = New System.Drawing.Point(210, 26)
        Me.lblDh.Name = "lblDh"
        Me.lblDh.Size = New System.Drawing.Size(13, 13)
        Me.lblDh.TabIndex = 12
        Me.lblDh.Text = ">"
        '
        'lblBh
        '
        Me.lblBh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBh.AutoSize = True
        Me.lblBh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBh.Location = New System.Drawing.Point(210, 4)
        Me.lblBh.Name = "lblBh"
        Me.lblBh.Size = New System.Drawing.Size(13, 13)
        Me.lblBh.TabIndex = 12
        Me.lblBh.Text = ">"
        '
        'txtDateDl
        '
        Me.txtDateDl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateDl.Enabled = False
        Me.txtDateDl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDateDl.Location = New System.Drawing.Point(138, 23)
        Me.txtDateDl.Name = "txtDateDl"
        Me.txtDateDl.Size = New System.Drawing.Size(64, 20)
        Me.txtDateDl.TabIndex = 75
        Me.txtDateDl.Text = "88208238"
        '
        'lblMl
        '
        Me.lblMl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMl.AutoSize = True
        Me.lblMl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMl.Location = New System.Drawing.Point(125, 48)
        Me.lblMl.Name = "lblMl"
        Me.lblMl.Size = New System.Drawing.Size(13, 13)
        Me.lblMl.TabIndex = 12
        Me.lblMl.Text = "<"
        '
        'lblDl
        '
        Me.lblDl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDl.AutoSize = True
        Me.lblDl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDl.Location = New System.Drawing.Point(125, 26)
        Me.lblDl.Name = "lblDl"
        Me.lblDl.Size = New System.Drawing.Size(13, 13)
        Me.lblDl.TabIndex = 12
        Me.lblDl.Text = "<"
        '
        'lblBl
        '
        Me.lblBl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBl.AutoSize = True
        Me.lblBl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBl.Location = New System.Drawing.Point(125, 4)
        Me.lblBl.Name = "lblBl"
        Me.lblBl.Size = New System.Drawing.Size(13, 13)
        Me.lblBl.TabIndex = 12
        Me.lblBl.Text = "<"
        '
        'txtDateBh
        '
        Me.txtDateBh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateBh.Enabled = False
        Me.txtDateBh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDateBh.Location = New System.Drawing.Point(224, 1)
        Me.txtDateBh.Name = "txtDateBh"
        Me.txtDateBh.Size = New System.Drawing.Size(64, 20)
        Me.txtDateBh.TabIndex = 75
        Me.txtDateBh.Text = "8820.82.38"
        '
        'txtDateBl
        '
        Me.txtDateBl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateBl.Enabled = False
        Me.txtDateBl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDateBl.Location = New System.Drawing.Point(138, 1)
        Me.txtDateBl.Name = "txtDateBl"
        Me.txtDateBl.Size = New System.Drawing.Size(64, 20)
        Me.txtDateBl.TabIndex = 75
        Me.txtDateBl.Text = "8820.82.38"
        '
        'txtDateMh
        '
        Me.txtDateMh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateMh.Enabled = False
        Me.txtDateMh.Location = New System.Drawing.Point(224, 45)
        Me.txtDateMh.Name = "txtDateMh"
        Me.txtDateMh.Size = New System.Drawing.Size(64, 20)
        Me.txtDateMh.TabIndex = 14
        Me.txtDateMh.Text = "SOUR"
        '
        'chkMarr
        '
        Me.chkMarr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkMarr.AutoSize = True
        Me.chkMarr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMarr.Location = New System.Drawing.Point(6, 46)
        Me.chkMarr.Name = "chkMarr"
        Me.chkMarr.Size = New System.Drawing.Size(89, 17)
        Me.chkMarr.TabIndex = 0
        Me.chkMarr.Text = "FAM - MARR"
        Me.chkMarr.UseVisualStyleBackColor = True
        '
        'txtDateMl
        '
        Me.txtDateMl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateMl.Enabled = False
        Me.txtDateMl.Location = New System.Drawing.Point(138, 45)
        Me.txtDateMl.Name = "txtDateMl"
        Me.txtDateMl.Size = New System.Drawing.Size(64, 20)
        Me.txtDateMl.TabIndex = 11
        '
        'chkDeat
        '
        Me.chkDeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDeat.AutoSize = True
        Me.chkDeat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDeat.Location = New System.Drawing.Point(6, 25)
        Me.chkDeat.Name = "chkDeat"
        Me.chkDeat.Size = New System.Drawing.Size(117, 17)
        Me.chkDeat.TabIndex = 0
        Me.chkDeat.Text = "INDI - DEAT/BURI"
        Me.chkDeat.UseVisualStyleBackColor = True
        '
        'txtDateDh
        '
        Me.txtDateDh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateDh.Enabled = False
        Me.txtDateDh.Location = New System.Drawing.Point(224, 23)
        Me.txtDateDh.Name = "txtDateDh"
        Me.txtDateDh.Size = New System.Drawing.Size(64, 20)
        Me.txtDateDh.TabIndex = 11
        '
        'chkBirt
        '
        Me.chkBirt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkBirt.AutoSize = True
        Me.chkBirt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBirt.Location = New System.Drawing.Point(6, 3)
        Me.chkBirt.Name = "chkBirt"
        Me.chkBirt.Size = New System.Drawing.Size(110, 17)
        Me.chkBirt.TabIndex = 0
        Me.chkBirt.Text = "INDI - BIRT/CHR"
        Me.chkBirt.UseVisualStyleBackColor = True
        '
        'tabExpl
        '
        Me.tabExpl.BackColor = System.Drawing.SystemColors.Control
        Me.tabExpl.Controls.Add(Me.lblGenExpl24)
        Me.tabExpl.Location = New System.Drawing.Point(4, 22)
        Me.tabExpl.Name = "tabExpl"
        Me.tabExpl.Size = New System.Drawing.Size(634, 314)
        Me.tabExpl.TabIndex = 4
        Me.tabExpl.Text = " Erklärung "
        '
        'lblGenExpl24
        '
        Me.lblGenExpl24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenExpl24.Location = New System.Drawing.Point(16, 16)
        Me.lblGenExpl24.Name = "lblGenExpl24"
        Me.lblGenExpl24.Size = New System.Drawing.Size(607, 32)
        Me.lblGenExpl24.TabIndex = 68
        Me.lblGenExpl24.Text = "Es erfolgt keine Prüfung der ged-Datei auf Struktur- oder Datenfehler! Hier helfen" &
    " die ""GSP Analyse- und Validier-Programme""."
        '
        'lblTitel
        '
        Me.lblTitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblTitel.Location = New System.Drawing.Point(8, 6)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.Size = New System.Drawing.Size(650, 20)
        Me.lblTitel.TabIndex = 93
        Me.lblTitel.Text = "Löschen von INDI + FAM entsprechend Datum"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNeu
        '
        Me.cmdNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNeu.Location = New System.Drawing.Point(80, 386)
        Me.cmdNeu.Name = "cmdNeu"
        Me.cmdNeu.Size = New System.Drawing.Size(48, 24)
        Me.cmdNeu.TabIndex = 94
        Me.cmdNeu.Text = "&Neu"
        Me.cmdNeu.UseVisualStyleBackColor = True
        '
        'cmdInfo
        '
        Me.cmdInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInfo.FlatAppearance.BorderSize = 0
        Me.cmdInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInfo.Location = New System.Drawing.Point(150, 388)
        Me.cmdInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(34, 20)
        Me.cmdInfo.TabIndex = 95
        Me.cmdInfo.Text = "Info"
        Me.cmdInfo.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 400
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 80
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 400
        Me.ToolTip2.AutoPopDelay = 10000
        Me.ToolTip2.InitialDelay = 100
        Me.ToolTip2.ReshowDelay = 80
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.Image = CType(resources.GetObject("cmdHilfe.Image"), System.Drawing.Image)
        Me.cmdHilfe.Location = New System.Drawing.Point(28, 386)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.Size = New System.Drawing.Size(28, 24)
        Me.cmdHilfe.TabIndex = 96
        Me.cmdHilfe.UseVisualStyleBackColor = True
        '
        'DelIndiFam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 451)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdInfo)
        Me.Controls.Add(Me.cmdNeu)
        Me.Controls.Add(Me.lblTitel)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.cmdEditLog)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.lblCopyR)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblVersion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(680, 440)
        Me.Name = "DelIndiFam"
        Me.Text = "GSP Special - Del_Indi_Fam"
        Me.grpGedDatei.ResumeLayout(False)
        Me.grpGedDatei.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabMain.ResumeLayout(False)
        Me.tabBase.ResumeLayout(False)
        Me.grpDate.ResumeLayout(False)
        Me.grpDate.PerformLayout()
        Me.pnlNameEliPart.ResumeLayout(False)
        Me.pnlDate.ResumeLayout(False)
        Me.pnlDate.PerformLayout()
        Me.tabExpl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpGedDatei As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEditTxtN As System.Windows.Forms.Button
    Friend WithEvents cmdEditGed As System.Windows.Forms.Button
    Friend WithEvents lblGedFileNew As System.Windows.Forms.Label
    Friend WithEvents lblGedNeu As System.Windows.Forms.Label
    Friend WithEvents txtGedDatei As System.Windows.Forms.TextBox
    Friend WithEvents cmdGedLade As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents lblCopyR As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblExplain1 As System.Windows.Forms.Label
    Friend WithEvents fileLade As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdEditLog As System.Windows.Forms.Button
    Friend WithEvents tssLabelB As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabBase As System.Windows.Forms.TabPage
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents grpDate As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNeu As System.Windows.Forms.Button
    Friend WithEvents cmdInfo As System.Windows.Forms.Button
    Friend WithEvents tabExpl As System.Windows.Forms.TabPage
    Friend WithEvents lblBl As System.Windows.Forms.Label
    Friend WithEvents txtDateMh As System.Windows.Forms.TextBox
    Friend WithEvents txtDateDh As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents chkMarr As CheckBox
    Friend WithEvents chkDeat As CheckBox
    Friend WithEvents chkBirt As CheckBox
    Friend WithEvents txtDateDl As TextBox
    Friend WithEvents txtDateBh As TextBox
    Friend WithEvents txtDateBl As TextBox
    Friend WithEvents txtDateMl As TextBox
    Friend WithEvents lblBh As Label
    Friend WithEvents lblMl As Label
    Friend WithEvents lblDl As Label
    Friend WithEvents lblMh As Label
    Friend WithEvents lblDh As Label
    Friend WithEvents lblExplDate As Label
    Friend WithEvents chkListNoDateRec As CheckBox
    Friend WithEvents chkListDelRec As CheckBox
    Friend WithEvents lblDateForm As Label
    Friend WithEvents chkDelFam2 As CheckBox
    Friend WithEvents pnlNameEliPart As Panel
    Friend WithEvents cmbNameEliPart As ComboBox
    Friend WithEvents lblNameEliPart As Label
    Friend WithEvents chkAddEliPart As CheckBox
    Friend WithEvents cmbDateEliPart As ComboBox
    Friend WithEvents lblDateEliPart As Label
    Friend WithEvents chkDelD_B As System.Windows.Forms.CheckBox
    Friend WithEvents cmdHilfe As System.Windows.Forms.Button
    Friend WithEvents lblGenExpl24 As Label
    Friend WithEvents pnlDate As Panel
    Friend WithEvents rdbDelBC As RadioButton
    Friend WithEvents rdbBereich As RadioButton
    Friend WithEvents lblExplDateBC As Label
End Class
