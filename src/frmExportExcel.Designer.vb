<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportExcel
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
        Dim cmdExcelFile As System.Windows.Forms.Button
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportExcel))
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdExportExcel = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbAuswertung = New System.Windows.Forms.ComboBox()
        Me.txtZelle = New System.Windows.Forms.TextBox()
        Me.cmbTabellenBlatt = New System.Windows.Forms.ComboBox()
        Me.txtExcelFile = New System.Windows.Forms.TextBox()
        Me.chkHeader = New System.Windows.Forms.CheckBox()
        cmdExcelFile = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdExcelFile
        '
        cmdExcelFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdExcelFile.CausesValidation = False
        cmdExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdExcelFile.Location = New System.Drawing.Point(505, 103)
        cmdExcelFile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cmdExcelFile.Name = "cmdExcelFile"
        cmdExcelFile.Size = New System.Drawing.Size(36, 30)
        cmdExcelFile.TabIndex = 2
        cmdExcelFile.Text = "..."
        cmdExcelFile.UseVisualStyleBackColor = True
        AddHandler cmdExcelFile.Click, AddressOf Me.cmdExcelFile_Click
        '
        'Label159
        '
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.Location = New System.Drawing.Point(39, 82)
        Me.Label159.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(376, 20)
        Me.Label159.TabIndex = 390
        Me.Label159.Text = "Vorhandene Microsoft Excel Datei"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(39, 151)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 20)
        Me.Label1.TabIndex = 392
        Me.Label1.Text = "Tabellenblatt"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExportExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportExcel.Location = New System.Drawing.Point(39, 316)
        Me.cmdExportExcel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(169, 36)
        Me.cmdExportExcel.TabIndex = 5
        Me.cmdExportExcel.Text = "Exportieren"
        Me.cmdExportExcel.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(232, 316)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(169, 36)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Abbrechen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(39, 218)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(376, 20)
        Me.Label2.TabIndex = 396
        Me.Label2.Text = "Liste beginnt in Zelle"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(39, 17)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(376, 20)
        Me.Label3.TabIndex = 398
        Me.Label3.Text = "Auswertung"
        '
        'cmbAuswertung
        '
        Me.cmbAuswertung.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ExcelAuswertung", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbAuswertung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuswertung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAuswertung.FormattingEnabled = True
        Me.cmbAuswertung.Location = New System.Drawing.Point(39, 41)
        Me.cmbAuswertung.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbAuswertung.Name = "cmbAuswertung"
        Me.cmbAuswertung.Size = New System.Drawing.Size(345, 26)
        Me.cmbAuswertung.TabIndex = 0
        Me.cmbAuswertung.Text = My.MySettings.Default.ExcelAuswertung
        '
        'txtZelle
        '
        Me.txtZelle.AllowDrop = True
        Me.txtZelle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZelle.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ExcelCell", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtZelle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZelle.Location = New System.Drawing.Point(39, 241)
        Me.txtZelle.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZelle.Name = "txtZelle"
        Me.txtZelle.Size = New System.Drawing.Size(76, 26)
        Me.txtZelle.TabIndex = 4
        Me.txtZelle.Text = My.MySettings.Default.ExcelCell
        '
        'cmbTabellenBlatt
        '
        Me.cmbTabellenBlatt.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ExcelSheet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbTabellenBlatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTabellenBlatt.FormattingEnabled = True
        Me.cmbTabellenBlatt.Location = New System.Drawing.Point(39, 175)
        Me.cmbTabellenBlatt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbTabellenBlatt.Name = "cmbTabellenBlatt"
        Me.cmbTabellenBlatt.Size = New System.Drawing.Size(345, 26)
        Me.cmbTabellenBlatt.TabIndex = 3
        Me.cmbTabellenBlatt.Text = My.MySettings.Default.ExcelSheet
        '
        'txtExcelFile
        '
        Me.txtExcelFile.AllowDrop = True
        Me.txtExcelFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExcelFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ExcelFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExcelFile.Location = New System.Drawing.Point(39, 106)
        Me.txtExcelFile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtExcelFile.Name = "txtExcelFile"
        Me.txtExcelFile.Size = New System.Drawing.Size(457, 26)
        Me.txtExcelFile.TabIndex = 1
        Me.txtExcelFile.Text = My.MySettings.Default.ExcelFile
        '
        'chkHeader
        '
        Me.chkHeader.AutoSize = True
        Me.chkHeader.Checked = My.MySettings.Default.ExcelExportHeader
        Me.chkHeader.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ExcelExportHeader", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkHeader.Location = New System.Drawing.Point(39, 288)
        Me.chkHeader.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkHeader.Name = "chkHeader"
        Me.chkHeader.Size = New System.Drawing.Size(99, 21)
        Me.chkHeader.TabIndex = 399
        Me.chkHeader.Text = "Überschrift"
        Me.chkHeader.UseVisualStyleBackColor = True
        '
        'frmExportExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 367)
        Me.Controls.Add(Me.chkHeader)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbAuswertung)
        Me.Controls.Add(Me.txtZelle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdExportExcel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTabellenBlatt)
        Me.Controls.Add(Me.Label159)
        Me.Controls.Add(Me.txtExcelFile)
        Me.Controls.Add(cmdExcelFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportExcel"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export von Daten nach MS Excel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtExcelFile As System.Windows.Forms.TextBox
    Private WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents cmbTabellenBlatt As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cmdExportExcel As System.Windows.Forms.Button
    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtZelle As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbAuswertung As System.Windows.Forms.ComboBox
    Private WithEvents chkHeader As System.Windows.Forms.CheckBox
End Class
