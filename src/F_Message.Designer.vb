<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Message
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button_Regist = New System.Windows.Forms.Button()
        Me.TextBox_Message = New System.Windows.Forms.TextBox()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.Label_Message = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button_Regist
        '
        Me.Button_Regist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Regist.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Regist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Regist.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Regist.Location = New System.Drawing.Point(575, 437)
        Me.Button_Regist.Name = "Button_Regist"
        Me.Button_Regist.Size = New System.Drawing.Size(139, 50)
        Me.Button_Regist.TabIndex = 145
        Me.Button_Regist.Text = "確認"
        Me.Button_Regist.UseVisualStyleBackColor = False
        '
        'TextBox_Message
        '
        Me.TextBox_Message.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Message.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_Message.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Message.Location = New System.Drawing.Point(26, 94)
        Me.TextBox_Message.Multiline = True
        Me.TextBox_Message.Name = "TextBox_Message"
        Me.TextBox_Message.ReadOnly = True
        Me.TextBox_Message.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Message.Size = New System.Drawing.Size(688, 327)
        Me.TextBox_Message.TabIndex = 146
        '
        'TextBox_Name
        '
        Me.TextBox_Name.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_Name.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Name.Location = New System.Drawing.Point(26, 57)
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.ReadOnly = True
        Me.TextBox_Name.Size = New System.Drawing.Size(270, 32)
        Me.TextBox_Name.TabIndex = 147
        '
        'Label_Message
        '
        Me.Label_Message.AutoSize = True
        Me.Label_Message.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Message.Location = New System.Drawing.Point(22, 19)
        Me.Label_Message.Name = "Label_Message"
        Me.Label_Message.Size = New System.Drawing.Size(256, 24)
        Me.Label_Message.TabIndex = 148
        Me.Label_Message.Text = "あなたにメッセージが届いています"
        '
        'F_Message
        '
        Me.AcceptButton = Me.Button_Regist
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 499)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Message)
        Me.Controls.Add(Me.TextBox_Name)
        Me.Controls.Add(Me.TextBox_Message)
        Me.Controls.Add(Me.Button_Regist)
        Me.Name = "F_Message"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button_Regist As Button
    Friend WithEvents TextBox_Message As TextBox
    Friend WithEvents TextBox_Name As TextBox
    Friend WithEvents Label_Message As Label
End Class
