<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TargetSelectCode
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
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.TextBox_Code = New System.Windows.Forms.TextBox()
        Me.Button_Regist = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_Exit
        '
        Me.Button_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Exit.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Exit.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Exit.Location = New System.Drawing.Point(262, 152)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(139, 32)
        Me.Button_Exit.TabIndex = 2
        Me.Button_Exit.Text = "Cancel"
        Me.Button_Exit.UseVisualStyleBackColor = False
        '
        'TextBox_Code
        '
        Me.TextBox_Code.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox_Code.Font = New System.Drawing.Font("Meiryo UI", 60.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Code.Location = New System.Drawing.Point(27, 29)
        Me.TextBox_Code.Name = "TextBox_Code"
        Me.TextBox_Code.Size = New System.Drawing.Size(374, 109)
        Me.TextBox_Code.TabIndex = 0
        '
        'Button_Regist
        '
        Me.Button_Regist.BackColor = System.Drawing.Color.Orange
        Me.Button_Regist.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Regist.Location = New System.Drawing.Point(127, 95)
        Me.Button_Regist.Name = "Button_Regist"
        Me.Button_Regist.Size = New System.Drawing.Size(137, 32)
        Me.Button_Regist.TabIndex = 1
        Me.Button_Regist.Text = "登録"
        Me.Button_Regist.UseVisualStyleBackColor = False
        '
        'F_TargetSelectCode
        '
        Me.AcceptButton = Me.Button_Regist
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Exit
        Me.ClientSize = New System.Drawing.Size(428, 196)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox_Code)
        Me.Controls.Add(Me.Button_Regist)
        Me.Controls.Add(Me.Button_Exit)
        Me.Name = "F_TargetSelectCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents TextBox_Code As System.Windows.Forms.TextBox
    Friend WithEvents Button_Regist As System.Windows.Forms.Button
End Class
