<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompMan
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.coDay = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbCtrl = New System.Windows.Forms.TabControl
        Me.DayPage = New System.Windows.Forms.TabPage
        Me.dgvDay = New System.Windows.Forms.DataGridView
        Me.TotalPage = New System.Windows.Forms.TabPage
        Me.dgvTot = New System.Windows.Forms.DataGridView
        Me.SettingPage = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtFactors = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.optFAvg = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtBestOf = New System.Windows.Forms.TextBox
        Me.optBestOf = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtTotalHTM = New System.Windows.Forms.TextBox
        Me.txtDayHTM = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnHTMFolder = New System.Windows.Forms.Button
        Me.lblHTMFolder = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnCSVFolder = New System.Windows.Forms.Button
        Me.lblCSVFolder = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSaveSetting = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.DiaFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.btnSaveDay = New System.Windows.Forms.Button
        Me.btnSaveTotal = New System.Windows.Forms.Button
        Me.btnInfo = New System.Windows.Forms.Button
        Me.tbCtrl.SuspendLayout()
        Me.DayPage.SuspendLayout()
        CType(Me.dgvDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPage.SuspendLayout()
        CType(Me.dgvTot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingPage.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'coDay
        '
        Me.coDay.FormattingEnabled = True
        Me.coDay.Location = New System.Drawing.Point(76, 4)
        Me.coDay.Name = "coDay"
        Me.coDay.Size = New System.Drawing.Size(48, 21)
        Me.coDay.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Day:"
        '
        'tbCtrl
        '
        Me.tbCtrl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCtrl.Controls.Add(Me.DayPage)
        Me.tbCtrl.Controls.Add(Me.TotalPage)
        Me.tbCtrl.Controls.Add(Me.SettingPage)
        Me.tbCtrl.Location = New System.Drawing.Point(12, 45)
        Me.tbCtrl.Name = "tbCtrl"
        Me.tbCtrl.SelectedIndex = 0
        Me.tbCtrl.Size = New System.Drawing.Size(1090, 605)
        Me.tbCtrl.TabIndex = 6
        '
        'DayPage
        '
        Me.DayPage.Controls.Add(Me.dgvDay)
        Me.DayPage.Location = New System.Drawing.Point(4, 22)
        Me.DayPage.Name = "DayPage"
        Me.DayPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DayPage.Size = New System.Drawing.Size(1082, 579)
        Me.DayPage.TabIndex = 0
        Me.DayPage.Text = "Day"
        Me.DayPage.UseVisualStyleBackColor = True
        '
        'dgvDay
        '
        Me.dgvDay.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvDay.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDay.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDay.Location = New System.Drawing.Point(3, 3)
        Me.dgvDay.Name = "dgvDay"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDay.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDay.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDay.ShowEditingIcon = False
        Me.dgvDay.Size = New System.Drawing.Size(1076, 573)
        Me.dgvDay.TabIndex = 1
        '
        'TotalPage
        '
        Me.TotalPage.Controls.Add(Me.dgvTot)
        Me.TotalPage.Location = New System.Drawing.Point(4, 22)
        Me.TotalPage.Name = "TotalPage"
        Me.TotalPage.Padding = New System.Windows.Forms.Padding(3)
        Me.TotalPage.Size = New System.Drawing.Size(1082, 579)
        Me.TotalPage.TabIndex = 1
        Me.TotalPage.Text = "Total"
        Me.TotalPage.UseVisualStyleBackColor = True
        '
        'dgvTot
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvTot.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvTot.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTot.Location = New System.Drawing.Point(6, 6)
        Me.dgvTot.Name = "dgvTot"
        Me.dgvTot.Size = New System.Drawing.Size(1070, 540)
        Me.dgvTot.TabIndex = 4
        '
        'SettingPage
        '
        Me.SettingPage.Controls.Add(Me.Panel3)
        Me.SettingPage.Controls.Add(Me.Panel2)
        Me.SettingPage.Controls.Add(Me.Panel1)
        Me.SettingPage.Controls.Add(Me.btnSaveSetting)
        Me.SettingPage.Location = New System.Drawing.Point(4, 22)
        Me.SettingPage.Name = "SettingPage"
        Me.SettingPage.Size = New System.Drawing.Size(1082, 579)
        Me.SettingPage.TabIndex = 2
        Me.SettingPage.Text = "Setting"
        Me.SettingPage.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtFactors)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.optFAvg)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.txtBestOf)
        Me.Panel3.Controls.Add(Me.optBestOf)
        Me.Panel3.Location = New System.Drawing.Point(20, 278)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(969, 115)
        Me.Panel3.TabIndex = 6
        '
        'txtFactors
        '
        Me.txtFactors.Location = New System.Drawing.Point(255, 55)
        Me.txtFactors.Name = "txtFactors"
        Me.txtFactors.Size = New System.Drawing.Size(693, 20)
        Me.txtFactors.TabIndex = 11
        Me.txtFactors.Text = "90/60/30"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(122, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "List with factors i n %:"
        '
        'optFAvg
        '
        Me.optFAvg.AutoSize = True
        Me.optFAvg.Location = New System.Drawing.Point(30, 55)
        Me.optFAvg.Name = "optFAvg"
        Me.optFAvg.Size = New System.Drawing.Size(74, 17)
        Me.optFAvg.TabIndex = 9
        Me.optFAvg.Text = "F-Average"
        Me.optFAvg.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(175, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "%"
        '
        'txtBestOf
        '
        Me.txtBestOf.Location = New System.Drawing.Point(127, 18)
        Me.txtBestOf.Name = "txtBestOf"
        Me.txtBestOf.Size = New System.Drawing.Size(42, 20)
        Me.txtBestOf.TabIndex = 1
        Me.txtBestOf.Text = "50"
        Me.txtBestOf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optBestOf
        '
        Me.optBestOf.AutoSize = True
        Me.optBestOf.Checked = True
        Me.optBestOf.Location = New System.Drawing.Point(30, 18)
        Me.optBestOf.Name = "optBestOf"
        Me.optBestOf.Size = New System.Drawing.Size(57, 17)
        Me.optBestOf.TabIndex = 0
        Me.optBestOf.TabStop = True
        Me.optBestOf.Text = "BestOf"
        Me.optBestOf.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtTotalHTM)
        Me.Panel2.Controls.Add(Me.txtDayHTM)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(18, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(971, 100)
        Me.Panel2.TabIndex = 5
        '
        'txtTotalHTM
        '
        Me.txtTotalHTM.Location = New System.Drawing.Point(126, 58)
        Me.txtTotalHTM.Name = "txtTotalHTM"
        Me.txtTotalHTM.Size = New System.Drawing.Size(809, 20)
        Me.txtTotalHTM.TabIndex = 3
        '
        'txtDayHTM
        '
        Me.txtDayHTM.Location = New System.Drawing.Point(128, 15)
        Me.txtDayHTM.Name = "txtDayHTM"
        Me.txtDayHTM.Size = New System.Drawing.Size(807, 20)
        Me.txtDayHTM.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(25, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 17)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Total-Title:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Day-Title:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnHTMFolder)
        Me.Panel1.Controls.Add(Me.lblHTMFolder)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnCSVFolder)
        Me.Panel1.Controls.Add(Me.lblCSVFolder)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(18, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(972, 123)
        Me.Panel1.TabIndex = 4
        '
        'btnHTMFolder
        '
        Me.btnHTMFolder.Location = New System.Drawing.Point(875, 61)
        Me.btnHTMFolder.Name = "btnHTMFolder"
        Me.btnHTMFolder.Size = New System.Drawing.Size(60, 23)
        Me.btnHTMFolder.TabIndex = 8
        Me.btnHTMFolder.Text = "....."
        Me.btnHTMFolder.UseVisualStyleBackColor = True
        '
        'lblHTMFolder
        '
        Me.lblHTMFolder.BackColor = System.Drawing.Color.Yellow
        Me.lblHTMFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHTMFolder.Location = New System.Drawing.Point(126, 61)
        Me.lblHTMFolder.Name = "lblHTMFolder"
        Me.lblHTMFolder.Size = New System.Drawing.Size(718, 22)
        Me.lblHTMFolder.TabIndex = 7
        Me.lblHTMFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "HTM Folder:"
        '
        'btnCSVFolder
        '
        Me.btnCSVFolder.Location = New System.Drawing.Point(875, 19)
        Me.btnCSVFolder.Name = "btnCSVFolder"
        Me.btnCSVFolder.Size = New System.Drawing.Size(60, 23)
        Me.btnCSVFolder.TabIndex = 5
        Me.btnCSVFolder.Text = "....."
        Me.btnCSVFolder.UseVisualStyleBackColor = True
        '
        'lblCSVFolder
        '
        Me.lblCSVFolder.BackColor = System.Drawing.Color.Yellow
        Me.lblCSVFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCSVFolder.Location = New System.Drawing.Point(126, 20)
        Me.lblCSVFolder.Name = "lblCSVFolder"
        Me.lblCSVFolder.Size = New System.Drawing.Size(718, 22)
        Me.lblCSVFolder.TabIndex = 4
        Me.lblCSVFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "CSV Folder:"
        '
        'btnSaveSetting
        '
        Me.btnSaveSetting.Location = New System.Drawing.Point(473, 503)
        Me.btnSaveSetting.Name = "btnSaveSetting"
        Me.btnSaveSetting.Size = New System.Drawing.Size(172, 31)
        Me.btnSaveSetting.TabIndex = 3
        Me.btnSaveSetting.Text = "Save Setting"
        Me.btnSaveSetting.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(301, 4)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(98, 25)
        Me.btnReset.TabIndex = 7
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnSaveDay
        '
        Me.btnSaveDay.Location = New System.Drawing.Point(434, 4)
        Me.btnSaveDay.Name = "btnSaveDay"
        Me.btnSaveDay.Size = New System.Drawing.Size(116, 25)
        Me.btnSaveDay.TabIndex = 8
        Me.btnSaveDay.Text = "Save Day as HTM"
        Me.btnSaveDay.UseVisualStyleBackColor = True
        '
        'btnSaveTotal
        '
        Me.btnSaveTotal.Location = New System.Drawing.Point(579, 4)
        Me.btnSaveTotal.Name = "btnSaveTotal"
        Me.btnSaveTotal.Size = New System.Drawing.Size(116, 25)
        Me.btnSaveTotal.TabIndex = 9
        Me.btnSaveTotal.Text = "Save Total as HTM"
        Me.btnSaveTotal.UseVisualStyleBackColor = True
        '
        'btnInfo
        '
        Me.btnInfo.Location = New System.Drawing.Point(723, 4)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(98, 25)
        Me.btnInfo.TabIndex = 10
        Me.btnInfo.Text = "Info"
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'CompMan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1114, 662)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.btnSaveTotal)
        Me.Controls.Add(Me.btnSaveDay)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.tbCtrl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.coDay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "CompMan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Competion Manager"
        Me.tbCtrl.ResumeLayout(False)
        Me.DayPage.ResumeLayout(False)
        CType(Me.dgvDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPage.ResumeLayout(False)
        CType(Me.dgvTot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingPage.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents coDay As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbCtrl As System.Windows.Forms.TabControl
    Friend WithEvents DayPage As System.Windows.Forms.TabPage
    Friend WithEvents dgvDay As System.Windows.Forms.DataGridView
    Friend WithEvents TotalPage As System.Windows.Forms.TabPage
    Friend WithEvents dgvTot As System.Windows.Forms.DataGridView
    Friend WithEvents SettingPage As System.Windows.Forms.TabPage
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents DiaFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnSaveSetting As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCSVFolder As System.Windows.Forms.Button
    Friend WithEvents lblCSVFolder As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnHTMFolder As System.Windows.Forms.Button
    Friend WithEvents lblHTMFolder As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtTotalHTM As System.Windows.Forms.TextBox
    Friend WithEvents txtDayHTM As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSaveDay As System.Windows.Forms.Button
    Friend WithEvents btnSaveTotal As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtFactors As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents optFAvg As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBestOf As System.Windows.Forms.TextBox
    Friend WithEvents optBestOf As System.Windows.Forms.RadioButton
    Friend WithEvents btnInfo As System.Windows.Forms.Button

End Class
