<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportMessages
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportMessages))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboFileType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.btnBrowseFile = New System.Windows.Forms.Button()
        Me.cboSeparator = New System.Windows.Forms.ComboBox()
        Me.lblSeparator = New System.Windows.Forms.Label()
        Me.lblSpecialChar = New System.Windows.Forms.Label()
        Me.txtSpecialChar = New System.Windows.Forms.TextBox()
        Me.grdColumnNos = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ending = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSaveImpSetting = New System.Windows.Forms.Button()
        Me.btnLoadSetting = New System.Windows.Forms.Button()
        Me.lstSettings = New System.Windows.Forms.ListBox()
        Me.txtSheetName = New System.Windows.Forms.TextBox()
        Me.lblSheetName = New System.Windows.Forms.Label()
        Me.txtStartRow = New System.Windows.Forms.TextBox()
        Me.lblStartRow = New System.Windows.Forms.Label()
        Me.txtEndRow = New System.Windows.Forms.TextBox()
        Me.lblEndRow = New System.Windows.Forms.Label()
        CType(Me.grdColumnNos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Import From"
        '
        'cboFileType
        '
        Me.cboFileType.FormattingEnabled = True
        Me.cboFileType.Location = New System.Drawing.Point(76, 6)
        Me.cboFileType.Name = "cboFileType"
        Me.cboFileType.Size = New System.Drawing.Size(112, 21)
        Me.cboFileType.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Browse File"
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(76, 30)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(425, 20)
        Me.txtFilePath.TabIndex = 7
        '
        'btnBrowseFile
        '
        Me.btnBrowseFile.Location = New System.Drawing.Point(511, 28)
        Me.btnBrowseFile.Name = "btnBrowseFile"
        Me.btnBrowseFile.Size = New System.Drawing.Size(33, 23)
        Me.btnBrowseFile.TabIndex = 8
        Me.btnBrowseFile.Text = "..."
        Me.btnBrowseFile.UseVisualStyleBackColor = True
        '
        'cboSeparator
        '
        Me.cboSeparator.FormattingEnabled = True
        Me.cboSeparator.Location = New System.Drawing.Point(254, 6)
        Me.cboSeparator.Name = "cboSeparator"
        Me.cboSeparator.Size = New System.Drawing.Size(112, 21)
        Me.cboSeparator.TabIndex = 3
        '
        'lblSeparator
        '
        Me.lblSeparator.AutoSize = True
        Me.lblSeparator.Location = New System.Drawing.Point(195, 9)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(53, 13)
        Me.lblSeparator.TabIndex = 2
        Me.lblSeparator.Text = "Separator"
        '
        'lblSpecialChar
        '
        Me.lblSpecialChar.AutoSize = True
        Me.lblSpecialChar.Location = New System.Drawing.Point(372, 9)
        Me.lblSpecialChar.Name = "lblSpecialChar"
        Me.lblSpecialChar.Size = New System.Drawing.Size(91, 13)
        Me.lblSpecialChar.TabIndex = 4
        Me.lblSpecialChar.Text = "Special Charactor"
        Me.lblSpecialChar.Visible = False
        '
        'txtSpecialChar
        '
        Me.txtSpecialChar.Location = New System.Drawing.Point(469, 6)
        Me.txtSpecialChar.Name = "txtSpecialChar"
        Me.txtSpecialChar.Size = New System.Drawing.Size(74, 20)
        Me.txtSpecialChar.TabIndex = 5
        Me.txtSpecialChar.Visible = False
        '
        'grdColumnNos
        '
        Me.grdColumnNos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdColumnNos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.ColumnNo, Me.Ending})
        Me.grdColumnNos.Location = New System.Drawing.Point(76, 85)
        Me.grdColumnNos.Name = "grdColumnNos"
        Me.grdColumnNos.RowHeadersVisible = False
        Me.grdColumnNos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdColumnNos.Size = New System.Drawing.Size(467, 192)
        Me.grdColumnNos.TabIndex = 17
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "Column Name"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 200
        '
        'ColumnNo
        '
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.ColumnNo.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColumnNo.HeaderText = "Column No"
        Me.ColumnNo.Name = "ColumnNo"
        '
        'Ending
        '
        Me.Ending.HeaderText = "Ending"
        Me.Ending.Name = "Ending"
        Me.Ending.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Column No"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(0, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(563, 2)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Label6"
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(76, 284)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(82, 23)
        Me.btnImport.TabIndex = 18
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(469, 284)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(74, 23)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSaveImpSetting
        '
        Me.btnSaveImpSetting.Location = New System.Drawing.Point(221, 284)
        Me.btnSaveImpSetting.Name = "btnSaveImpSetting"
        Me.btnSaveImpSetting.Size = New System.Drawing.Size(82, 23)
        Me.btnSaveImpSetting.TabIndex = 19
        Me.btnSaveImpSetting.Text = "Save Setting"
        Me.btnSaveImpSetting.UseVisualStyleBackColor = True
        '
        'btnLoadSetting
        '
        Me.btnLoadSetting.Location = New System.Drawing.Point(309, 284)
        Me.btnLoadSetting.Name = "btnLoadSetting"
        Me.btnLoadSetting.Size = New System.Drawing.Size(82, 23)
        Me.btnLoadSetting.TabIndex = 20
        Me.btnLoadSetting.Text = "Load Setting"
        Me.btnLoadSetting.UseVisualStyleBackColor = True
        '
        'lstSettings
        '
        Me.lstSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSettings.FormattingEnabled = True
        Me.lstSettings.Location = New System.Drawing.Point(308, 215)
        Me.lstSettings.Name = "lstSettings"
        Me.lstSettings.Size = New System.Drawing.Size(168, 67)
        Me.lstSettings.Sorted = True
        Me.lstSettings.TabIndex = 21
        Me.lstSettings.Visible = False
        '
        'txtSheetName
        '
        Me.txtSheetName.Location = New System.Drawing.Point(76, 52)
        Me.txtSheetName.Name = "txtSheetName"
        Me.txtSheetName.Size = New System.Drawing.Size(112, 20)
        Me.txtSheetName.TabIndex = 10
        Me.txtSheetName.Text = "Sheet1"
        Me.txtSheetName.Visible = False
        '
        'lblSheetName
        '
        Me.lblSheetName.AutoSize = True
        Me.lblSheetName.Location = New System.Drawing.Point(7, 55)
        Me.lblSheetName.Name = "lblSheetName"
        Me.lblSheetName.Size = New System.Drawing.Size(66, 13)
        Me.lblSheetName.TabIndex = 9
        Me.lblSheetName.Text = "Sheet Name"
        Me.lblSheetName.Visible = False
        '
        'txtStartRow
        '
        Me.txtStartRow.Location = New System.Drawing.Point(254, 53)
        Me.txtStartRow.Name = "txtStartRow"
        Me.txtStartRow.Size = New System.Drawing.Size(112, 20)
        Me.txtStartRow.TabIndex = 12
        Me.txtStartRow.Text = "1"
        Me.txtStartRow.Visible = False
        '
        'lblStartRow
        '
        Me.lblStartRow.AutoSize = True
        Me.lblStartRow.Location = New System.Drawing.Point(195, 56)
        Me.lblStartRow.Name = "lblStartRow"
        Me.lblStartRow.Size = New System.Drawing.Size(54, 13)
        Me.lblStartRow.TabIndex = 11
        Me.lblStartRow.Text = "Start Row"
        Me.lblStartRow.Visible = False
        '
        'txtEndRow
        '
        Me.txtEndRow.Location = New System.Drawing.Point(469, 54)
        Me.txtEndRow.Name = "txtEndRow"
        Me.txtEndRow.Size = New System.Drawing.Size(74, 20)
        Me.txtEndRow.TabIndex = 14
        Me.txtEndRow.Text = "10000"
        Me.txtEndRow.Visible = False
        '
        'lblEndRow
        '
        Me.lblEndRow.AutoSize = True
        Me.lblEndRow.Location = New System.Drawing.Point(372, 57)
        Me.lblEndRow.Name = "lblEndRow"
        Me.lblEndRow.Size = New System.Drawing.Size(92, 13)
        Me.lblEndRow.TabIndex = 13
        Me.lblEndRow.Text = "End Row (approx)"
        Me.lblEndRow.Visible = False
        '
        'ImportMessages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(559, 315)
        Me.Controls.Add(Me.txtEndRow)
        Me.Controls.Add(Me.lblEndRow)
        Me.Controls.Add(Me.txtStartRow)
        Me.Controls.Add(Me.lblStartRow)
        Me.Controls.Add(Me.txtSheetName)
        Me.Controls.Add(Me.lblSheetName)
        Me.Controls.Add(Me.lstSettings)
        Me.Controls.Add(Me.btnLoadSetting)
        Me.Controls.Add(Me.btnSaveImpSetting)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grdColumnNos)
        Me.Controls.Add(Me.txtSpecialChar)
        Me.Controls.Add(Me.lblSpecialChar)
        Me.Controls.Add(Me.cboSeparator)
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.btnBrowseFile)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboFileType)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImportMessages"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Messages"
        CType(Me.grdColumnNos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboFileType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseFile As System.Windows.Forms.Button
    Friend WithEvents cboSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents lblSeparator As System.Windows.Forms.Label
    Friend WithEvents lblSpecialChar As System.Windows.Forms.Label
    Friend WithEvents txtSpecialChar As System.Windows.Forms.TextBox
    Friend WithEvents grdColumnNos As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ending As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSaveImpSetting As System.Windows.Forms.Button
    Friend WithEvents btnLoadSetting As System.Windows.Forms.Button
    Friend WithEvents lstSettings As System.Windows.Forms.ListBox
    Friend WithEvents txtSheetName As System.Windows.Forms.TextBox
    Friend WithEvents lblSheetName As System.Windows.Forms.Label
    Friend WithEvents txtStartRow As System.Windows.Forms.TextBox
    Friend WithEvents lblStartRow As System.Windows.Forms.Label
    Friend WithEvents txtEndRow As System.Windows.Forms.TextBox
    Friend WithEvents lblEndRow As System.Windows.Forms.Label
End Class
