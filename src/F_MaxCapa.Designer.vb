<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MaxCapa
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
        Me.components = New System.ComponentModel.Container()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.TextBox_Information = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Button_Cancel
        '
        Me.Button_Cancel.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Cancel.ForeColor = System.Drawing.Color.Maroon
        Me.Button_Cancel.Location = New System.Drawing.Point(342, 172)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(86, 10)
        Me.Button_Cancel.TabIndex = 3
        Me.Button_Cancel.UseVisualStyleBackColor = False
        '
        'TextBox_Information
        '
        Me.TextBox_Information.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox_Information.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_Information.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Information.Font = New System.Drawing.Font("Meiryo UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Information.Location = New System.Drawing.Point(9, 12)
        Me.TextBox_Information.Multiline = True
        Me.TextBox_Information.Name = "TextBox_Information"
        Me.TextBox_Information.ReadOnly = True
        Me.TextBox_Information.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Information.Size = New System.Drawing.Size(790, 231)
        Me.TextBox_Information.TabIndex = 7
        Me.TextBox_Information.TabStop = False
        Me.TextBox_Information.Text = "寒くなっていました。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "インフルエンザ予防のために、寺井。鵜飼をしっかりしましょう。"
        '
        'Timer1
        '
        '
        'F_MaxCapa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(810, 255)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox_Information)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Name = "F_MaxCapa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents TextBox_Information As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
