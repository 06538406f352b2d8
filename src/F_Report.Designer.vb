<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Report
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Period = New System.Windows.Forms.Label()
        Me.DateTimePicker_From = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_To = New System.Windows.Forms.DateTimePicker()
        Me.Label_Gen = New System.Windows.Forms.Label()
        Me.ComboBox_Gen = New System.Windows.Forms.ComboBox()
        Me.Label_Group = New System.Windows.Forms.Label()
        Me.ComboBox_Group = New System.Windows.Forms.ComboBox()
        Me.Button_Search = New System.Windows.Forms.Button()
        Me.DataGridView_Report = New System.Windows.Forms.DataGridView()
        Me.TextBox_File = New System.Windows.Forms.TextBox()
        Me.Button_Export = New System.Windows.Forms.Button()
        CType(Me.DataGridView_Report, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Period
        '
        Me.Label_Period.Location = New System.Drawing.Point(12, 12)
        Me.Label_Period.Name = "Label_Period"
        Me.Label_Period.Size = New System.Drawing.Size(60, 24)
        Me.Label_Period.TabIndex = 0
        Me.Label_Period.Text = "期間"
        Me.Label_Period.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePicker_From
        '
        Me.DateTimePicker_From.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_From.Location = New System.Drawing.Point(78, 12)
        Me.DateTimePicker_From.Name = "DateTimePicker_From"
        Me.DateTimePicker_From.Size = New System.Drawing.Size(120, 24)
        Me.DateTimePicker_From.TabIndex = 1
        '
        'DateTimePicker_To
        '
        Me.DateTimePicker_To.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker_To.Location = New System.Drawing.Point(210, 12)
        Me.DateTimePicker_To.Name = "DateTimePicker_To"
        Me.DateTimePicker_To.Size = New System.Drawing.Size(120, 24)
        Me.DateTimePicker_To.TabIndex = 2
        '
        'Label_Gen
        '
        Me.Label_Gen.Location = New System.Drawing.Point(350, 12)
        Me.Label_Gen.Name = "Label_Gen"
        Me.Label_Gen.Size = New System.Drawing.Size(50, 24)
        Me.Label_Gen.TabIndex = 3
        Me.Label_Gen.Text = "世代"
        Me.Label_Gen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_Gen
        '
        Me.ComboBox_Gen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Gen.Location = New System.Drawing.Point(400, 12)
        Me.ComboBox_Gen.Name = "ComboBox_Gen"
        Me.ComboBox_Gen.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_Gen.TabIndex = 4
        '
        'Label_Group
        '
        Me.Label_Group.Location = New System.Drawing.Point(600, 12)
        Me.Label_Group.Name = "Label_Group"
        Me.Label_Group.Size = New System.Drawing.Size(70, 24)
        Me.Label_Group.TabIndex = 5
        Me.Label_Group.Text = "グループ"
        Me.Label_Group.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_Group
        '
        Me.ComboBox_Group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Group.Location = New System.Drawing.Point(670, 12)
        Me.ComboBox_Group.Name = "ComboBox_Group"
        Me.ComboBox_Group.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_Group.TabIndex = 6
        '
        'Button_Search
        '
        Me.Button_Search.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Search.Location = New System.Drawing.Point(870, 10)
        Me.Button_Search.Name = "Button_Search"
        Me.Button_Search.Size = New System.Drawing.Size(100, 28)
        Me.Button_Search.TabIndex = 7
        Me.Button_Search.Text = "表示"
        Me.Button_Search.UseVisualStyleBackColor = False
        '
        'DataGridView_Report
        '
        Me.DataGridView_Report.AllowUserToAddRows = False
        Me.DataGridView_Report.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Report.AllowUserToDeleteRows = False
        Me.DataGridView_Report.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Report.Location = New System.Drawing.Point(12, 48)
        Me.DataGridView_Report.Name = "DataGridView_Report"
        Me.DataGridView_Report.ReadOnly = True
        Me.DataGridView_Report.Size = New System.Drawing.Size(1180, 560)
        Me.DataGridView_Report.TabIndex = 8
        '
        'TextBox_File
        '
        Me.TextBox_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_File.Location = New System.Drawing.Point(12, 620)
        Me.TextBox_File.Name = "TextBox_File"
        Me.TextBox_File.ReadOnly = True
        Me.TextBox_File.Size = New System.Drawing.Size(600, 24)
        Me.TextBox_File.TabIndex = 9
        '
        'Button_Export
        '
        Me.Button_Export.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Export.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Export.Location = New System.Drawing.Point(620, 618)
        Me.Button_Export.Name = "Button_Export"
        Me.Button_Export.Size = New System.Drawing.Size(120, 28)
        Me.Button_Export.TabIndex = 10
        Me.Button_Export.Text = "CSV出力"
        Me.Button_Export.UseVisualStyleBackColor = False
        '
        'F_Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1204, 660)
        Me.Controls.Add(Me.Button_Export)
        Me.Controls.Add(Me.TextBox_File)
        Me.Controls.Add(Me.DataGridView_Report)
        Me.Controls.Add(Me.Button_Search)
        Me.Controls.Add(Me.ComboBox_Group)
        Me.Controls.Add(Me.Label_Group)
        Me.Controls.Add(Me.ComboBox_Gen)
        Me.Controls.Add(Me.Label_Gen)
        Me.Controls.Add(Me.DateTimePicker_To)
        Me.Controls.Add(Me.DateTimePicker_From)
        Me.Controls.Add(Me.Label_Period)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "F_Report"
        Me.Text = "レポート"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView_Report, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Period As Label
    Friend WithEvents DateTimePicker_From As DateTimePicker
    Friend WithEvents DateTimePicker_To As DateTimePicker
    Friend WithEvents Label_Gen As Label
    Friend WithEvents ComboBox_Gen As ComboBox
    Friend WithEvents Label_Group As Label
    Friend WithEvents ComboBox_Group As ComboBox
    Friend WithEvents Button_Search As Button
    Friend WithEvents DataGridView_Report As DataGridView
    Friend WithEvents TextBox_File As TextBox
    Friend WithEvents Button_Export As Button
End Class
