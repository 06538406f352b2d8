<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_DisRecord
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
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.Button_DisRecord = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.TextBox_Code = New System.Windows.Forms.TextBox()
        Me.Button_Regist = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_Exit
        '
        Me.Button_Exit.BackColor = System.Drawing.Color.Orange
        Me.Button_Exit.Font = New System.Drawing.Font("MS UI Gothic", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Exit.Location = New System.Drawing.Point(24, 40)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(167, 89)
        Me.Button_Exit.TabIndex = 0
        Me.Button_Exit.Text = "Button1"
        Me.Button_Exit.UseVisualStyleBackColor = False
        '
        'Button_DisRecord
        '
        Me.Button_DisRecord.BackColor = System.Drawing.Color.Orange
        Me.Button_DisRecord.Font = New System.Drawing.Font("MS UI Gothic", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_DisRecord.Location = New System.Drawing.Point(231, 40)
        Me.Button_DisRecord.Name = "Button_DisRecord"
        Me.Button_DisRecord.Size = New System.Drawing.Size(167, 89)
        Me.Button_DisRecord.TabIndex = 1
        Me.Button_DisRecord.Text = "Button2"
        Me.Button_DisRecord.UseVisualStyleBackColor = False
        '
        'Button_Cancel
        '
        Me.Button_Cancel.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Cancel.Location = New System.Drawing.Point(261, 156)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(139, 28)
        Me.Button_Cancel.TabIndex = 2
        Me.Button_Cancel.Text = "ESC"
        Me.Button_Cancel.UseVisualStyleBackColor = False
        '
        'TextBox_Code
        '
        Me.TextBox_Code.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_Code.Font = New System.Drawing.Font("Meiryo UI", 60.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Code.Location = New System.Drawing.Point(24, 40)
        Me.TextBox_Code.Name = "TextBox_Code"
        Me.TextBox_Code.Size = New System.Drawing.Size(374, 109)
        Me.TextBox_Code.TabIndex = 0
        '
        'Button_Regist
        '
        Me.Button_Regist.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Regist.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Button_Regist.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Regist.Location = New System.Drawing.Point(118, 156)
        Me.Button_Regist.Name = "Button_Regist"
        Me.Button_Regist.Size = New System.Drawing.Size(137, 28)
        Me.Button_Regist.TabIndex = 4
        Me.Button_Regist.Text = "登録"
        Me.Button_Regist.UseVisualStyleBackColor = False
        '
        'F_DisRecord
        '
        Me.AcceptButton = Me.Button_Regist
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(428, 196)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Regist)
        Me.Controls.Add(Me.TextBox_Code)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_DisRecord)
        Me.Controls.Add(Me.Button_Exit)
        Me.Name = "F_DisRecord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button_Exit As Button
    Friend WithEvents Button_DisRecord As Button
    Friend WithEvents Button_Cancel As Button
    Friend WithEvents TextBox_Code As TextBox
    Friend WithEvents Button_Regist As Button
End Class
