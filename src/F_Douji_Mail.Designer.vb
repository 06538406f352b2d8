<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Douji_Mail
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.Label_6_Body1 = New System.Windows.Forms.Label()
        Me.Label_6_Subject1 = New System.Windows.Forms.Label()
        Me.TextBox_Subject = New System.Windows.Forms.TextBox()
        Me.TextBox_Body = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Button_Send = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_6_Body1
        '
        Me.Label_6_Body1.AutoSize = True
        Me.Label_6_Body1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_6_Body1.Location = New System.Drawing.Point(4, 87)
        Me.Label_6_Body1.Name = "Label_6_Body1"
        Me.Label_6_Body1.Size = New System.Drawing.Size(31, 15)
        Me.Label_6_Body1.TabIndex = 900
        Me.Label_6_Body1.Text = "本文"
        '
        'Label_6_Subject1
        '
        Me.Label_6_Subject1.AutoSize = True
        Me.Label_6_Subject1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_6_Subject1.Location = New System.Drawing.Point(4, 65)
        Me.Label_6_Subject1.Name = "Label_6_Subject1"
        Me.Label_6_Subject1.Size = New System.Drawing.Size(31, 15)
        Me.Label_6_Subject1.TabIndex = 900
        Me.Label_6_Subject1.Text = "件名"
        '
        'TextBox_Subject
        '
        Me.TextBox_Subject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Subject.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_Subject.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Subject.Location = New System.Drawing.Point(63, 62)
        Me.TextBox_Subject.Name = "TextBox_Subject"
        Me.TextBox_Subject.Size = New System.Drawing.Size(642, 23)
        Me.TextBox_Subject.TabIndex = 0
        '
        'TextBox_Body
        '
        Me.TextBox_Body.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Body.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_Body.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Body.Location = New System.Drawing.Point(63, 89)
        Me.TextBox_Body.Multiline = True
        Me.TextBox_Body.Name = "TextBox_Body"
        Me.TextBox_Body.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Body.Size = New System.Drawing.Size(642, 303)
        Me.TextBox_Body.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(489, 15)
        Me.Label1.TabIndex = 706
        Me.Label1.Text = "左列をチェックしたメンバー（メンバー登録済でかつメール送信設定済の方のみ）にメールを送信します。"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(566, 432)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(139, 32)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "キャンセル"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'Button_Send
        '
        Me.Button_Send.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Send.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Send.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Send.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Send.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Send.Location = New System.Drawing.Point(421, 432)
        Me.Button_Send.Name = "Button_Send"
        Me.Button_Send.Size = New System.Drawing.Size(139, 32)
        Me.Button_Send.TabIndex = 2
        Me.Button_Send.Text = "送信"
        Me.Button_Send.UseVisualStyleBackColor = False
        '
        'F_Douji_Mail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 476)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Send)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_6_Body1)
        Me.Controls.Add(Me.Label_6_Subject1)
        Me.Controls.Add(Me.TextBox_Subject)
        Me.Controls.Add(Me.TextBox_Body)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "F_Douji_Mail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_6_Body1 As System.Windows.Forms.Label
    Friend WithEvents Label_6_Subject1 As Label
    Friend WithEvents TextBox_Subject As TextBox
    Friend WithEvents TextBox_Body As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents Button_Send As Button
End Class
