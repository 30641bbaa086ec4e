<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBestand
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
        Dim cmdDB2 As System.Windows.Forms.Button
        Dim cmdDB1 As System.Windows.Forms.Button
        Dim cmdAuswerten As System.Windows.Forms.Button
        Dim lblBenutzerFirma As System.Windows.Forms.Label
        Dim lblBenutzerName As System.Windows.Forms.Label
        Dim Label44 As System.Windows.Forms.Label
        Dim lblLicenceCaption As System.Windows.Forms.Label
        Dim mnuProgramm As System.Windows.Forms.ToolStripMenuItem
        Dim mnuProgrammClose As System.Windows.Forms.ToolStripMenuItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBestand))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusStripInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblnfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pgInfo = New System.Windows.Forms.ToolStripProgressBar()
        Me.StatusStripDatenbank = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtDB1 = New System.Windows.Forms.TextBox()
        Me.txtDB2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbMandant1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbMandant2 = New System.Windows.Forms.ComboBox()
        Me.optBestand = New System.Windows.Forms.RadioButton()
        Me.optMandantName = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkNurBW = New System.Windows.Forms.CheckBox()
        Me.pnlLizenz = New System.Windows.Forms.Panel()
        Me.pnlLicence = New System.Windows.Forms.Panel()
        Me.txtBenutzerFirma = New System.Windows.Forms.TextBox()
        Me.txtLicence = New System.Windows.Forms.TextBox()
        Me.txtBenutzerName = New System.Windows.Forms.TextBox()
        Me.btnLicenceCancel = New System.Windows.Forms.Button()
        Me.btnLicenceOk = New System.Windows.Forms.Button()
        Me.lblLicenceDescription = New System.Windows.Forms.Label()
        Me.pnlAnalyse = New System.Windows.Forms.Panel()
        Me.cmdSQLServer2 = New System.Windows.Forms.Button()
        Me.cmdSQLServer1 = New System.Windows.Forms.Button()
        Me.cmbReports = New System.Windows.Forms.ComboBox()
        Me.cmbMandantSelect = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkDifferenzen = New System.Windows.Forms.CheckBox()
        Me.chkAnonymisieren = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtZukuenftigeRentner = New System.Windows.Forms.TextBox()
        Me.clbOptionen = New System.Windows.Forms.CheckedListBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSchwelle = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtVerlaufRueckstellung = New System.Windows.Forms.TextBox()
        Me.chkAlleKeine = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBenennung2 = New System.Windows.Forms.TextBox()
        Me.txtBenennung1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUeberschrift = New System.Windows.Forms.TextBox()
        Me.txtBemerkung = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rbNameSortierung = New System.Windows.Forms.RadioButton()
        Me.rbPersNrSortierung = New System.Windows.Forms.RadioButton()
        Me.cmdExcelExport = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuAnalyse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalyseStarten = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLizenz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDemo = New System.Windows.Forms.Label()
        Me.clbPersonengruppe = New System.Windows.Forms.CheckedListBox()
        Me.Bestandsanalyse = New FastReport.Report()
        Me.frxViewer = New FastReportViewer.FRViewer()
        cmdDB1 = New System.Windows.Forms.Button()
        cmdDB2 = New System.Windows.Forms.Button()
        cmdAuswerten = New System.Windows.Forms.Button()
        lblBenutzerFirma = New System.Windows.Forms.Label()
        lblBenutzerName = New System.Windows.Forms.Label()
        Label44 = New System.Windows.Forms.Label()
        lblLicenceCaption = New System.Windows.Forms.Label()
        mnuProgramm = New System.Windows.Forms.ToolStripMenuItem()
        mnuProgrammClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlLizenz.SuspendLayout()
        Me.pnlLicence.SuspendLayout()
        Me.pnlAnalyse.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Bestandsanalyse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdDB1
        '
        cmdDB1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDB1.CausesValidation = False
        cmdDB1.FlatStyle = System.Windows.Forms.FlatStyle.System
        cmdDB1.Image = CType(resources.GetObject("cmdDB1.Image"), System.Drawing.Image)
        cmdDB1.Location = New System.Drawing.Point(393, 4)
        cmdDB1.Name = "cmdDB1"
        cmdDB1.Size = New System.Drawing.Size(25, 24)
        cmdDB1.TabIndex = 2
        cmdDB1.Text = "..."
        cmdDB1.UseVisualStyleBackColor = True
        AddHandler cmdDB1.Click, AddressOf Me.cmdDB1_Click
        '
        'cmdDB2
        '
        cmdDB2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDB2.CausesValidation = False
        cmdDB2.FlatStyle = System.Windows.Forms.FlatStyle.System
        cmdDB2.Image = CType(resources.GetObject("cmdDB2.Image"), System.Drawing.Image)
        cmdDB2.Location = New System.Drawing.Point(393, 30)
        cmdDB2.Name = "cmdDB2"
        cmdDB2.Size = New System.Drawing.Size(25, 24)
        cmdDB2.TabIndex = 5
        cmdDB2.Text = "..."
        cmdDB2.UseVisualStyleBackColor = True
        AddHandler cmdDB2.Click, AddressOf Me.cmdDB2_Click
        '
        'cmdAuswerten
        '
        cmdAuswerten.CausesValidation = False
        cmdAuswerten.FlatStyle = System.Windows.Forms.FlatStyle.System
        cmdAuswerten.Image = CType(resources.GetObject("cmdAuswerten.Image"), System.Drawing.Image)
        cmdAuswerten.Location = New System.Drawing.Point(5, 6)
        cmdAuswerten.Name = "cmdAuswerten"
        cmdAuswerten.Size = New System.Drawing.Size(133, 38)
        cmdAuswerten.TabIndex = 12
        cmdAuswerten.Text = "Analyse starten"
        cmdAuswerten.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        cmdAuswerten.UseVisualStyleBackColor = True
        AddHandler cmdAuswerten.Click, AddressOf Me.cmdAuswerten_Click
        '
        'lblBenutzerFirma
        '
        lblBenutzerFirma.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblBenutzerFirma.Location = New System.Drawing.Point(19, 149)
        lblBenutzerFirma.Name = "lblBenutzerFirma"
        lblBenutzerFirma.Size = New System.Drawing.Size(123, 20)
        lblBenutzerFirma.TabIndex = 7
        lblBenutzerFirma.Text = "Firma:"
        lblBenutzerFirma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBenutzerName
        '
        lblBenutzerName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblBenutzerName.Location = New System.Drawing.Point(19, 127)
        lblBenutzerName.Name = "lblBenutzerName"
        lblBenutzerName.Size = New System.Drawing.Size(115, 20)
        lblBenutzerName.TabIndex = 0
        lblBenutzerName.Text = "Benutzername:"
        lblBenutzerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.Location = New System.Drawing.Point(19, 105)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(112, 20)
        Label44.TabIndex = 2
        Label44.Text = "Lizenznummer:"
        Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLicenceCaption
        '
        lblLicenceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLicenceCaption.Location = New System.Drawing.Point(18, 9)
        lblLicenceCaption.Name = "lblLicenceCaption"
        lblLicenceCaption.Size = New System.Drawing.Size(377, 23)
        lblLicenceCaption.TabIndex = 0
        lblLicenceCaption.Text = "Eingabe der Lizenz für Bestandsanalyse"
        '
        'mnuProgramm
        '
        mnuProgramm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuProgrammClose})
        mnuProgramm.Name = "mnuProgramm"
        mnuProgramm.Size = New System.Drawing.Size(91, 24)
        mnuProgramm.Text = "Programm"
        '
        'mnuProgrammClose
        '
        mnuProgrammClose.Image = CType(resources.GetObject("mnuProgrammClose.Image"), System.Drawing.Image)
        mnuProgrammClose.Name = "mnuProgrammClose"
        mnuProgrammClose.Size = New System.Drawing.Size(142, 26)
        mnuProgrammClose.Text = "Beenden"
        AddHandler mnuProgrammClose.Click, AddressOf Me.mnuProgrammClose_Click
        '
        'Button1
        '
        Me.Button1.CausesValidation = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(336, 100)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(37, 24)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "NORRERIO"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.CausesValidation = False
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(336, 142)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(37, 24)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "NORRERIO"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripInfo, Me.lblnfo, Me.pgInfo, Me.StatusStripDatenbank})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 871)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1260, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusStripInfo
        '
        Me.StatusStripInfo.Name = "StatusStripInfo"
        Me.StatusStripInfo.Size = New System.Drawing.Size(0, 17)
        '
        'lblnfo
        '
        Me.lblnfo.AutoSize = False
        Me.lblnfo.Name = "lblnfo"
        Me.lblnfo.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.lblnfo.Size = New System.Drawing.Size(250, 17)
        Me.lblnfo.Text = "NORRERIO5 Bestandsanalyse"
        Me.lblnfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pgInfo
        '
        Me.pgInfo.Name = "pgInfo"
        Me.pgInfo.Size = New System.Drawing.Size(200, 16)
        Me.pgInfo.Visible = False
        '
        'StatusStripDatenbank
        '
        Me.StatusStripDatenbank.Name = "StatusStripDatenbank"
        Me.StatusStripDatenbank.Size = New System.Drawing.Size(995, 17)
        Me.StatusStripDatenbank.Spring = True
        Me.StatusStripDatenbank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDB1
        '
        Me.txtDB1.AllowDrop = True
        Me.txtDB1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDB1.Location = New System.Drawing.Point(56, 6)
        Me.txtDB1.Name = "txtDB1"
        Me.txtDB1.Size = New System.Drawing.Size(257, 24)
        Me.txtDB1.TabIndex = 0
        '
        'txtDB2
        '
        Me.txtDB2.AllowDrop = True
        Me.txtDB2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDB2.Location = New System.Drawing.Point(56, 31)
        Me.txtDB2.Name = "txtDB2"
        Me.txtDB2.Size = New System.Drawing.Size(257, 24)
        Me.txtDB2.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 22)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Bestand 1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 22)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Bestand 2"
        '
        'cmbMandant1
        '
        Me.cmbMandant1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMandant1.FormattingEnabled = True
        Me.cmbMandant1.Location = New System.Drawing.Point(19, 121)
        Me.cmbMandant1.Name = "cmbMandant1"
        Me.cmbMandant1.Size = New System.Drawing.Size(169, 25)
        Me.cmbMandant1.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(2, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 22)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Vergleichen von"
        '
        'cmbMandant2
        '
        Me.cmbMandant2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMandant2.FormattingEnabled = True
        Me.cmbMandant2.Location = New System.Drawing.Point(219, 121)
        Me.cmbMandant2.Name = "cmbMandant2"
        Me.cmbMandant2.Size = New System.Drawing.Size(169, 25)
        Me.cmbMandant2.TabIndex = 9
        '
        'optBestand
        '
        Me.optBestand.Location = New System.Drawing.Point(5, 74)
        Me.optBestand.Name = "optBestand"
        Me.optBestand.Size = New System.Drawing.Size(343, 23)
        Me.optBestand.TabIndex = 5
        Me.optBestand.Text = "Bestand"
        Me.optBestand.UseVisualStyleBackColor = True
        '
        'optMandantName
        '
        Me.optMandantName.Checked = True
        Me.optMandantName.Location = New System.Drawing.Point(5, 92)
        Me.optMandantName.Name = "optMandantName"
        Me.optMandantName.Size = New System.Drawing.Size(343, 23)
        Me.optMandantName.TabIndex = 5
        Me.optMandantName.TabStop = True
        Me.optMandantName.Text = "Mandant"
        Me.optMandantName.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(194, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 22)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "mit"
        '
        'chkNurBW
        '
        Me.chkNurBW.Location = New System.Drawing.Point(7, 143)
        Me.chkNurBW.Name = "chkNurBW"
        Me.chkNurBW.Size = New System.Drawing.Size(343, 22)
        Me.chkNurBW.TabIndex = 10
        Me.chkNurBW.Text = "Barwerte verwenden"
        Me.chkNurBW.UseVisualStyleBackColor = True
        '
        'pnlLizenz
        '
        Me.pnlLizenz.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlLizenz.Controls.Add(Me.pnlLicence)
        Me.pnlLizenz.Location = New System.Drawing.Point(5, 17)
        Me.pnlLizenz.Name = "pnlLizenz"
        Me.pnlLizenz.Size = New System.Drawing.Size(430, 324)
        Me.pnlLizenz.TabIndex = 19
        Me.pnlLizenz.Visible = False
        '
        'pnlLicence
        '
        Me.pnlLicence.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlLicence.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlLicence.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlLicence.CausesValidation = False
        Me.pnlLicence.Controls.Add(Me.txtBenutzerFirma)
        Me.pnlLicence.Controls.Add(Me.txtLicence)
        Me.pnlLicence.Controls.Add(Me.txtBenutzerName)
        Me.pnlLicence.Controls.Add(Me.btnLicenceCancel)
        Me.pnlLicence.Controls.Add(Me.btnLicenceOk)
        Me.pnlLicence.Controls.Add(lblBenutzerFirma)
        Me.pnlLicence.Controls.Add(lblBenutzerName)
        Me.pnlLicence.Controls.Add(Label44)
        Me.pnlLicence.Controls.Add(Me.lblLicenceDescription)
        Me.pnlLicence.Controls.Add(lblLicenceCaption)
        Me.pnlLicence.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLicence.Location = New System.Drawing.Point(15, 37)
        Me.pnlLicence.Name = "pnlLicence"
        Me.pnlLicence.Size = New System.Drawing.Size(401, 251)
        Me.pnlLicence.TabIndex = 1
        Me.pnlLicence.Tag = "Panel"
        '
        'txtBenutzerFirma
        '
        Me.txtBenutzerFirma.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenutzerFirma.Location = New System.Drawing.Point(102, 150)
        Me.txtBenutzerFirma.Name = "txtBenutzerFirma"
        Me.txtBenutzerFirma.Size = New System.Drawing.Size(278, 24)
        Me.txtBenutzerFirma.TabIndex = 2
        Me.txtBenutzerFirma.WordWrap = False
        '
        'txtLicence
        '
        Me.txtLicence.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicence.Location = New System.Drawing.Point(102, 106)
        Me.txtLicence.Name = "txtLicence"
        Me.txtLicence.Size = New System.Drawing.Size(278, 24)
        Me.txtLicence.TabIndex = 0
        Me.txtLicence.WordWrap = False
        '
        'txtBenutzerName
        '
        Me.txtBenutzerName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenutzerName.Location = New System.Drawing.Point(102, 128)
        Me.txtBenutzerName.MaxLength = 200
        Me.txtBenutzerName.Name = "txtBenutzerName"
        Me.txtBenutzerName.Size = New System.Drawing.Size(278, 24)
        Me.txtBenutzerName.TabIndex = 1
        Me.txtBenutzerName.WordWrap = False
        '
        'btnLicenceCancel
        '
        Me.btnLicenceCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLicenceCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLicenceCancel.Location = New System.Drawing.Point(295, 177)
        Me.btnLicenceCancel.Name = "btnLicenceCancel"
        Me.btnLicenceCancel.Size = New System.Drawing.Size(85, 24)
        Me.btnLicenceCancel.TabIndex = 4
        Me.btnLicenceCancel.Text = "&Abbrechen"
        Me.btnLicenceCancel.UseVisualStyleBackColor = True
        '
        'btnLicenceOk
        '
        Me.btnLicenceOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLicenceOk.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLicenceOk.Location = New System.Drawing.Point(204, 177)
        Me.btnLicenceOk.Name = "btnLicenceOk"
        Me.btnLicenceOk.Size = New System.Drawing.Size(85, 24)
        Me.btnLicenceOk.TabIndex = 3
        Me.btnLicenceOk.Text = "&OK"
        Me.btnLicenceOk.UseVisualStyleBackColor = True
        '
        'lblLicenceDescription
        '
        Me.lblLicenceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenceDescription.Location = New System.Drawing.Point(19, 38)
        Me.lblLicenceDescription.Name = "lblLicenceDescription"
        Me.lblLicenceDescription.Size = New System.Drawing.Size(376, 65)
        Me.lblLicenceDescription.TabIndex = 1
        Me.lblLicenceDescription.Text = resources.GetString("lblLicenceDescription.Text")
        '
        'pnlAnalyse
        '
        Me.pnlAnalyse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnalyse.Controls.Add(Me.cmdSQLServer2)
        Me.pnlAnalyse.Controls.Add(Me.cmdSQLServer1)
        Me.pnlAnalyse.Controls.Add(Me.cmbReports)
        Me.pnlAnalyse.Controls.Add(Me.cmbMandantSelect)
        Me.pnlAnalyse.Controls.Add(Me.cmbMandant1)
        Me.pnlAnalyse.Controls.Add(Me.cmbMandant2)
        Me.pnlAnalyse.Controls.Add(Me.txtDB2)
        Me.pnlAnalyse.Controls.Add(Me.txtDB1)
        Me.pnlAnalyse.Controls.Add(Me.Label1)
        Me.pnlAnalyse.Controls.Add(cmdDB1)
        Me.pnlAnalyse.Controls.Add(cmdDB2)
        Me.pnlAnalyse.Controls.Add(Me.Label2)
        Me.pnlAnalyse.Controls.Add(Me.Label3)
        Me.pnlAnalyse.Controls.Add(Me.optBestand)
        Me.pnlAnalyse.Controls.Add(Me.optMandantName)
        Me.pnlAnalyse.Controls.Add(Me.Label4)
        Me.pnlAnalyse.Controls.Add(Me.chkNurBW)
        Me.pnlAnalyse.Location = New System.Drawing.Point(5, 28)
        Me.pnlAnalyse.Name = "pnlAnalyse"
        Me.pnlAnalyse.Size = New System.Drawing.Size(423, 172)
        Me.pnlAnalyse.TabIndex = 20
        '
        'cmdSQLServer2
        '
        Me.cmdSQLServer2.CausesValidation = False
        Me.cmdSQLServer2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSQLServer2.Image = CType(resources.GetObject("cmdSQLServer2.Image"), System.Drawing.Image)
        Me.cmdSQLServer2.Location = New System.Drawing.Point(319, 30)
        Me.cmdSQLServer2.Name = "cmdSQLServer2"
        Me.cmdSQLServer2.Size = New System.Drawing.Size(69, 24)
        Me.cmdSQLServer2.TabIndex = 4
        Me.cmdSQLServer2.Text = "SQL Server"
        Me.cmdSQLServer2.UseVisualStyleBackColor = True
        Me.cmdSQLServer2.Visible = False
        '
        'cmdSQLServer1
        '
        Me.cmdSQLServer1.CausesValidation = False
        Me.cmdSQLServer1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSQLServer1.Image = CType(resources.GetObject("cmdSQLServer1.Image"), System.Drawing.Image)
        Me.cmdSQLServer1.Location = New System.Drawing.Point(319, 4)
        Me.cmdSQLServer1.Name = "cmdSQLServer1"
        Me.cmdSQLServer1.Size = New System.Drawing.Size(69, 24)
        Me.cmdSQLServer1.TabIndex = 1
        Me.cmdSQLServer1.Text = "SQL Server"
        Me.cmdSQLServer1.UseVisualStyleBackColor = True
        Me.cmdSQLServer1.Visible = False
        '
        'cmbReports
        '
        Me.cmbReports.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReports.FormattingEnabled = True
        Me.cmbReports.Location = New System.Drawing.Point(254, 54)
        Me.cmbReports.Name = "cmbReports"
        Me.cmbReports.Size = New System.Drawing.Size(164, 25)
        Me.cmbReports.TabIndex = 6
        Me.cmbReports.Visible = False
        '
        'cmbMandantSelect
        '
        Me.cmbMandantSelect.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbMandantSelect.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMandantSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMandantSelect.FormattingEnabled = True
        Me.cmbMandantSelect.Items.AddRange(New Object() {"Name", "Nummer"})
        Me.cmbMandantSelect.Location = New System.Drawing.Point(73, 94)
        Me.cmbMandantSelect.Name = "cmbMandantSelect"
        Me.cmbMandantSelect.Size = New System.Drawing.Size(169, 25)
        Me.cmbMandantSelect.TabIndex = 7
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.chkDifferenzen)
        Me.Panel3.Controls.Add(Me.chkAnonymisieren)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.txtZukuenftigeRentner)
        Me.Panel3.Controls.Add(Me.clbOptionen)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.txtSchwelle)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtVerlaufRueckstellung)
        Me.Panel3.Controls.Add(Me.chkAlleKeine)
        Me.Panel3.Location = New System.Drawing.Point(134, 385)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(294, 425)
        Me.Panel3.TabIndex = 33
        '
        'chkDifferenzen
        '
        Me.chkDifferenzen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDifferenzen.AutoSize = True
        Me.chkDifferenzen.Location = New System.Drawing.Point(6, 305)
        Me.chkDifferenzen.Name = "chkDifferenzen"
        Me.chkDifferenzen.Size = New System.Drawing.Size(205, 21)
        Me.chkDifferenzen.TabIndex = 29
        Me.chkDifferenzen.Text = "Differenzen farbig unterlegen"
        Me.chkDifferenzen.UseVisualStyleBackColor = True
        '
        'chkAnonymisieren
        '
        Me.chkAnonymisieren.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAnonymisieren.AutoSize = True
        Me.chkAnonymisieren.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "anonymisieren", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkAnonymisieren.Location = New System.Drawing.Point(141, 328)
        Me.chkAnonymisieren.Name = "chkAnonymisieren"
        Me.chkAnonymisieren.Size = New System.Drawing.Size(119, 21)
        Me.chkAnonymisieren.TabIndex = 28
        Me.chkAnonymisieren.Text = "Anonymisieren"
        Me.chkAnonymisieren.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 352)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 17)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Anzahl Jahre Rentner"
        '
        'txtZukuenftigeRentner
        '
        Me.txtZukuenftigeRentner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtZukuenftigeRentner.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "txtJahreZukuenftigeRentner", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtZukuenftigeRentner.Location = New System.Drawing.Point(164, 349)
        Me.txtZukuenftigeRentner.Name = "txtZukuenftigeRentner"
        Me.txtZukuenftigeRentner.Size = New System.Drawing.Size(28, 24)
        Me.txtZukuenftigeRentner.TabIndex = 26
        Me.txtZukuenftigeRentner.Text = My.MySettings.Default.txtJahreZukuenftigeRentner
        '
        'clbOptionen
        '
        Me.clbOptionen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbOptionen.CheckOnClick = True
        Me.clbOptionen.FormattingEnabled = True
        Me.clbOptionen.Items.AddRange(New Object() {"Meta-Daten", "Verdichtete Darstellung", "Rückstellung je Mandant", "Unterschiede Rechengrundlagen allgemein/Mandant", "Zu- und Abgänge von Personen", "nicht berechnete Personen", "Änderungen der Personendaten", "Teilzeitfaktor", "Prognoseangeben", "unverfallbar", "Personengenaue Veränderung", "Diagramm: Altersstruktur", "Diagramm: Verlauf Rückstellung", "Konstante Prämie", "HBL Wert %", "Besonderheiten", "Zukünftige Rentner"})
        Me.clbOptionen.Location = New System.Drawing.Point(-1, -1)
        Me.clbOptionen.Name = "clbOptionen"
        Me.clbOptionen.Size = New System.Drawing.Size(294, 308)
        Me.clbOptionen.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 377)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 17)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Verlauf Rückstellung"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 401)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(195, 17)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Besonderheiten Abweichungen"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(198, 401)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 17)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "%"
        '
        'txtSchwelle
        '
        Me.txtSchwelle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSchwelle.Location = New System.Drawing.Point(164, 398)
        Me.txtSchwelle.Name = "txtSchwelle"
        Me.txtSchwelle.Size = New System.Drawing.Size(28, 24)
        Me.txtSchwelle.TabIndex = 22
        Me.txtSchwelle.Text = My.MySettings.Default.txtBesonderheiten
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(198, 352)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 17)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Jahre"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(198, 377)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 17)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Jahre"
        '
        'txtVerlaufRueckstellung
        '
        Me.txtVerlaufRueckstellung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtVerlaufRueckstellung.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "AltersstrukturJahre", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtVerlaufRueckstellung.Location = New System.Drawing.Point(164, 374)
        Me.txtVerlaufRueckstellung.Name = "txtVerlaufRueckstellung"
        Me.txtVerlaufRueckstellung.Size = New System.Drawing.Size(28, 24)
        Me.txtVerlaufRueckstellung.TabIndex = 19
        Me.txtVerlaufRueckstellung.Text = "5"
        '
        'chkAlleKeine
        '
        Me.chkAlleKeine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAlleKeine.AutoSize = True
        Me.chkAlleKeine.Checked = True
        Me.chkAlleKeine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAlleKeine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlleKeine.Location = New System.Drawing.Point(6, 328)
        Me.chkAlleKeine.Name = "chkAlleKeine"
        Me.chkAlleKeine.Size = New System.Drawing.Size(86, 21)
        Me.chkAlleKeine.TabIndex = 9
        Me.chkAlleKeine.Text = "Alle/Keine"
        Me.chkAlleKeine.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(413, 27)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Benennungen im Bericht"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtBenennung2)
        Me.Panel1.Controls.Add(Me.txtBenennung1)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtUeberschrift)
        Me.Panel1.Controls.Add(Me.txtBemerkung)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(5, 206)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(423, 176)
        Me.Panel1.TabIndex = 35
        '
        'txtBenennung2
        '
        Me.txtBenennung2.AllowDrop = True
        Me.txtBenennung2.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Bestand2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtBenennung2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenennung2.Location = New System.Drawing.Point(118, 141)
        Me.txtBenennung2.Name = "txtBenennung2"
        Me.txtBenennung2.Size = New System.Drawing.Size(67, 24)
        Me.txtBenennung2.TabIndex = 3
        Me.txtBenennung2.Text = My.MySettings.Default.Bestand2
        '
        'txtBenennung1
        '
        Me.txtBenennung1.AllowDrop = True
        Me.txtBenennung1.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Bestand1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtBenennung1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenennung1.Location = New System.Drawing.Point(118, 114)
        Me.txtBenennung1.Name = "txtBenennung1"
        Me.txtBenennung1.Size = New System.Drawing.Size(67, 24)
        Me.txtBenennung1.TabIndex = 2
        Me.txtBenennung1.Text = My.MySettings.Default.Bestand1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 22)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Benennung Bestand 2"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 22)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Benennung Bestand 1"
        '
        'txtUeberschrift
        '
        Me.txtUeberschrift.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Benennung", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtUeberschrift.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUeberschrift.Location = New System.Drawing.Point(7, 32)
        Me.txtUeberschrift.Multiline = True
        Me.txtUeberschrift.Name = "txtUeberschrift"
        Me.txtUeberschrift.Size = New System.Drawing.Size(410, 31)
        Me.txtUeberschrift.TabIndex = 0
        Me.txtUeberschrift.Text = My.MySettings.Default.Benennung
        '
        'txtBemerkung
        '
        Me.txtBemerkung.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Bennenung2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtBemerkung.Location = New System.Drawing.Point(7, 69)
        Me.txtBemerkung.Multiline = True
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.Size = New System.Drawing.Size(410, 39)
        Me.txtBemerkung.TabIndex = 1
        Me.txtBemerkung.Text = My.MySettings.Default.Bennenung2
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.rbNameSortierung)
        Me.Panel4.Controls.Add(Me.rbPersNrSortierung)
        Me.Panel4.Controls.Add(Me.cmdExcelExport)
        Me.Panel4.Controls.Add(cmdAuswerten)
        Me.Panel4.Location = New System.Drawing.Point(5, 816)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(422, 52)
        Me.Panel4.TabIndex = 36
        '
        'rbNameSortierung
        '
        Me.rbNameSortierung.AutoSize = True
        Me.rbNameSortierung.Location = New System.Drawing.Point(283, 27)
        Me.rbNameSortierung.Name = "rbNameSortierung"
        Me.rbNameSortierung.Size = New System.Drawing.Size(64, 21)
        Me.rbNameSortierung.TabIndex = 18
        Me.rbNameSortierung.Text = "Name"
        Me.rbNameSortierung.UseVisualStyleBackColor = True
        '
        'rbPersNrSortierung
        '
        Me.rbPersNrSortierung.AutoSize = True
        Me.rbPersNrSortierung.Checked = True
        Me.rbPersNrSortierung.Location = New System.Drawing.Point(283, 6)
        Me.rbPersNrSortierung.Name = "rbPersNrSortierung"
        Me.rbPersNrSortierung.Size = New System.Drawing.Size(69, 21)
        Me.rbPersNrSortierung.TabIndex = 17
        Me.rbPersNrSortierung.TabStop = True
        Me.rbPersNrSortierung.Text = "PersNr"
        Me.rbPersNrSortierung.UseVisualStyleBackColor = True
        '
        'cmdExcelExport
        '
        Me.cmdExcelExport.CausesValidation = False
        Me.cmdExcelExport.Enabled = False
        Me.cmdExcelExport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExcelExport.Location = New System.Drawing.Point(144, 6)
        Me.cmdExcelExport.Name = "cmdExcelExport"
        Me.cmdExcelExport.Size = New System.Drawing.Size(133, 38)
        Me.cmdExcelExport.TabIndex = 16
        Me.cmdExcelExport.Text = "MS Excel Export"
        Me.cmdExcelExport.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {mnuProgramm, Me.mnuAnalyse, Me.mnuSystem, Me.mnuExport})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1260, 28)
        Me.MenuStrip1.TabIndex = 37
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuAnalyse
        '
        Me.mnuAnalyse.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnalyseStarten})
        Me.mnuAnalyse.Name = "mnuAnalyse"
        Me.mnuAnalyse.Size = New System.Drawing.Size(72, 24)
        Me.mnuAnalyse.Text = "Analyse"
        '
        'mnuAnalyseStarten
        '
        Me.mnuAnalyseStarten.Image = CType(resources.GetObject("mnuAnalyseStarten.Image"), System.Drawing.Image)
        Me.mnuAnalyseStarten.Name = "mnuAnalyseStarten"
        Me.mnuAnalyseStarten.Size = New System.Drawing.Size(131, 26)
        Me.mnuAnalyseStarten.Text = "Starten"
        '
        'mnuSystem
        '
        Me.mnuSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLizenz})
        Me.mnuSystem.Name = "mnuSystem"
        Me.mnuSystem.Size = New System.Drawing.Size(68, 24)
        Me.mnuSystem.Text = "System"
        '
        'mnuLizenz
        '
        Me.mnuLizenz.Name = "mnuLizenz"
        Me.mnuLizenz.Size = New System.Drawing.Size(125, 26)
        Me.mnuLizenz.Text = "Lizenz"
        '
        'mnuExport
        '
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(64, 24)
        Me.mnuExport.Text = "Export"
        '
        'lblDemo
        '
        Me.lblDemo.AutoSize = True
        Me.lblDemo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemo.ForeColor = System.Drawing.Color.Maroon
        Me.lblDemo.Location = New System.Drawing.Point(470, 0)
        Me.lblDemo.Name = "lblDemo"
        Me.lblDemo.Size = New System.Drawing.Size(128, 28)
        Me.lblDemo.TabIndex = 37
        Me.lblDemo.Text = "Demoversion"
        Me.lblDemo.Visible = False
        '
        'clbPersonengruppe
        '
        Me.clbPersonengruppe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbPersonengruppe.CheckOnClick = True
        Me.clbPersonengruppe.FormattingEnabled = True
        Me.clbPersonengruppe.Items.AddRange(New Object() {"Aktive(r)", "eh. Aktive(r)", "Invalide", "Rentner", "Witwen", "Waise", "Waise Lebenslang"})
        Me.clbPersonengruppe.Location = New System.Drawing.Point(5, 385)
        Me.clbPersonengruppe.Name = "clbPersonengruppe"
        Me.clbPersonengruppe.Size = New System.Drawing.Size(120, 403)
        Me.clbPersonengruppe.TabIndex = 39
        '
        'Bestandsanalyse
        '
        Me.Bestandsanalyse.NeedRefresh = False
        Me.Bestandsanalyse.ReportResourceString = resources.GetString("Bestandsanalyse.ReportResourceString")
        Me.Bestandsanalyse.Tag = Nothing
        '
        'frxViewer
        '
        Me.frxViewer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frxViewer.Location = New System.Drawing.Point(434, 24)
        Me.frxViewer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.frxViewer.Name = "frxViewer"
        Me.frxViewer.Size = New System.Drawing.Size(826, 844)
        Me.frxViewer.TabIndex = 40
        '
        'frmBestand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1260, 893)
        Me.Controls.Add(Me.frxViewer)
        Me.Controls.Add(Me.clbPersonengruppe)
        Me.Controls.Add(Me.lblDemo)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlAnalyse)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pnlLizenz)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmBestand"
        Me.Text = "NORRERIO6 Bestandsanalyse"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlLizenz.ResumeLayout(False)
        Me.pnlLicence.ResumeLayout(False)
        Me.pnlLicence.PerformLayout()
        Me.pnlAnalyse.ResumeLayout(False)
        Me.pnlAnalyse.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Bestandsanalyse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStripInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblnfo As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents txtDB1 As TextBox
    Private WithEvents txtDB2 As TextBox
    Private WithEvents Label1 As Label
    Private WithEvents Label2 As Label
    Private WithEvents cmbMandant1 As ComboBox
    Private WithEvents Label3 As Label
    Private WithEvents cmbMandant2 As ComboBox
    Private WithEvents optBestand As RadioButton
    Private WithEvents optMandantName As RadioButton
    Private WithEvents Label4 As Label
    Private WithEvents pnlLicence As Panel
    Private WithEvents txtBenutzerFirma As TextBox
    Private WithEvents txtLicence As TextBox
    Private WithEvents txtBenutzerName As TextBox
    Private WithEvents btnLicenceCancel As Button
    Private WithEvents btnLicenceOk As Button
    Private WithEvents lblLicenceDescription As Label
    Friend WithEvents pgInfo As ToolStripProgressBar
    Private WithEvents pnlLizenz As Panel
    Private WithEvents pnlAnalyse As Panel
    Private WithEvents cmbMandantSelect As ComboBox
    Friend WithEvents txtUeberschrift As TextBox
    Friend WithEvents txtBemerkung As TextBox
    Friend WithEvents Panel3 As Panel
    Private WithEvents Label5 As Label
    Friend WithEvents Panel1 As Panel
    Private WithEvents ToolTip1 As ToolTip
    Friend WithEvents Panel4 As Panel
    Private WithEvents txtBenennung2 As TextBox
    Private WithEvents txtBenennung1 As TextBox
    Private WithEvents Label7 As Label
    Private WithEvents Label6 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Private WithEvents chkAlleKeine As CheckBox
    Private WithEvents Button1 As Button
    Private WithEvents Button2 As Button
    Private WithEvents cmbReports As ComboBox
    Private WithEvents cmdSQLServer1 As Button
    Private WithEvents cmdSQLServer2 As Button
    Private WithEvents mnuAnalyse As ToolStripMenuItem
    Private WithEvents mnuSystem As ToolStripMenuItem
    Private WithEvents mnuLizenz As ToolStripMenuItem
    Private WithEvents mnuAnalyseStarten As ToolStripMenuItem
    Private WithEvents cmdExcelExport As Button
    Friend WithEvents StatusStripDatenbank As ToolStripStatusLabel
    Private WithEvents lblDemo As Label
    Private WithEvents mnuExport As ToolStripMenuItem
    Friend WithEvents Label9 As Label
    Friend WithEvents txtVerlaufRueckstellung As TextBox
    Friend WithEvents chkNurBW As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtSchwelle As TextBox
    Friend WithEvents clbPersonengruppe As CheckedListBox
    Friend WithEvents clbOptionen As CheckedListBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents frxViewer As FastReportViewer.FRViewer
    Friend WithEvents Bestandsanalyse As FastReport.Report
    Friend WithEvents Label8 As Label
    Friend WithEvents txtZukuenftigeRentner As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents chkAnonymisieren As CheckBox
    Friend WithEvents chkDifferenzen As CheckBox
    Friend WithEvents rbNameSortierung As RadioButton
    Friend WithEvents rbPersNrSortierung As RadioButton
End Class
