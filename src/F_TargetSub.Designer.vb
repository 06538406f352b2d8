<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TargetSub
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
        Me.TextBox_Memo1 = New System.Windows.Forms.TextBox()
        Me.Label_Memo1 = New System.Windows.Forms.Label()
        Me.TextBox_Memo2 = New System.Windows.Forms.TextBox()
        Me.Label_Memo2 = New System.Windows.Forms.Label()
        Me.TextBox_Memo3 = New System.Windows.Forms.TextBox()
        Me.Label_Memo3 = New System.Windows.Forms.Label()
        Me.TextBox_Memo4 = New System.Windows.Forms.TextBox()
        Me.Label_Memo4 = New System.Windows.Forms.Label()
        Me.TextBox_Memo5 = New System.Windows.Forms.TextBox()
        Me.Label_Memo5 = New System.Windows.Forms.Label()
        Me.ButtonRegist = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox_Memo1
        '
        Me.TextBox_Memo1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Memo1.Location = New System.Drawing.Point(125, 27)
        Me.TextBox_Memo1.MaxLength = 100
        Me.TextBox_Memo1.Name = "TextBox_Memo1"
        Me.TextBox_Memo1.Size = New System.Drawing.Size(346, 23)
        Me.TextBox_Memo1.TabIndex = 3
        '
        'Label_Memo1
        '
        Me.Label_Memo1.AutoSize = True
        Me.Label_Memo1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Memo1.Location = New System.Drawing.Point(12, 30)
        Me.Label_Memo1.Name = "Label_Memo1"
        Me.Label_Memo1.Size = New System.Drawing.Size(21, 15)
        Me.Label_Memo1.TabIndex = 20
        Me.Label_Memo1.Text = "ID"
        '
        'TextBox_Memo2
        '
        Me.TextBox_Memo2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Memo2.Location = New System.Drawing.Point(125, 62)
        Me.TextBox_Memo2.MaxLength = 100
        Me.TextBox_Memo2.Name = "TextBox_Memo2"
        Me.TextBox_Memo2.Size = New System.Drawing.Size(346, 23)
        Me.TextBox_Memo2.TabIndex = 5
        '
        'Label_Memo2
        '
        Me.Label_Memo2.AutoSize = True
        Me.Label_Memo2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Memo2.Location = New System.Drawing.Point(12, 65)
        Me.Label_Memo2.Name = "Label_Memo2"
        Me.Label_Memo2.Size = New System.Drawing.Size(21, 15)
        Me.Label_Memo2.TabIndex = 40
        Me.Label_Memo2.Text = "ID"
        '
        'TextBox_Memo3
        '
        Me.TextBox_Memo3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Memo3.Location = New System.Drawing.Point(125, 96)
        Me.TextBox_Memo3.MaxLength = 100
        Me.TextBox_Memo3.Name = "TextBox_Memo3"
        Me.TextBox_Memo3.Size = New System.Drawing.Size(346, 23)
        Me.TextBox_Memo3.TabIndex = 7
        '
        'Label_Memo3
        '
        Me.Label_Memo3.AutoSize = True
        Me.Label_Memo3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Memo3.Location = New System.Drawing.Point(12, 99)
        Me.Label_Memo3.Name = "Label_Memo3"
        Me.Label_Memo3.Size = New System.Drawing.Size(21, 15)
        Me.Label_Memo3.TabIndex = 60
        Me.Label_Memo3.Text = "ID"
        '
        'TextBox_Memo4
        '
        Me.TextBox_Memo4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Memo4.Location = New System.Drawing.Point(125, 132)
        Me.TextBox_Memo4.MaxLength = 100
        Me.TextBox_Memo4.Name = "TextBox_Memo4"
        Me.TextBox_Memo4.Size = New System.Drawing.Size(346, 23)
        Me.TextBox_Memo4.TabIndex = 9
        '
        'Label_Memo4
        '
        Me.Label_Memo4.AutoSize = True
        Me.Label_Memo4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Memo4.Location = New System.Drawing.Point(12, 135)
        Me.Label_Memo4.Name = "Label_Memo4"
        Me.Label_Memo4.Size = New System.Drawing.Size(21, 15)
        Me.Label_Memo4.TabIndex = 80
        Me.Label_Memo4.Text = "ID"
        '
        'TextBox_Memo5
        '
        Me.TextBox_Memo5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Memo5.Location = New System.Drawing.Point(125, 167)
        Me.TextBox_Memo5.MaxLength = 100
        Me.TextBox_Memo5.Name = "TextBox_Memo5"
        Me.TextBox_Memo5.Size = New System.Drawing.Size(346, 23)
        Me.TextBox_Memo5.TabIndex = 11
        '
        'Label_Memo5
        '
        Me.Label_Memo5.AutoSize = True
        Me.Label_Memo5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Memo5.Location = New System.Drawing.Point(12, 170)
        Me.Label_Memo5.Name = "Label_Memo5"
        Me.Label_Memo5.Size = New System.Drawing.Size(21, 15)
        Me.Label_Memo5.TabIndex = 100
        Me.Label_Memo5.Text = "ID"
        '
        'ButtonRegist
        '
        Me.ButtonRegist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRegist.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonRegist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonRegist.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonRegist.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonRegist.Location = New System.Drawing.Point(332, 223)
        Me.ButtonRegist.Name = "ButtonRegist"
        Me.ButtonRegist.Size = New System.Drawing.Size(139, 32)
        Me.ButtonRegist.TabIndex = 33
        Me.ButtonRegist.Text = "登録"
        Me.ButtonRegist.UseVisualStyleBackColor = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(187, 223)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(139, 32)
        Me.ButtonCancel.TabIndex = 101
        Me.ButtonCancel.Text = "ESC(隠し）"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        Me.ButtonCancel.Visible = False
        '
        'F_TargetSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(500, 267)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonRegist)
        Me.Controls.Add(Me.TextBox_Memo5)
        Me.Controls.Add(Me.Label_Memo5)
        Me.Controls.Add(Me.TextBox_Memo4)
        Me.Controls.Add(Me.Label_Memo4)
        Me.Controls.Add(Me.TextBox_Memo3)
        Me.Controls.Add(Me.Label_Memo3)
        Me.Controls.Add(Me.TextBox_Memo2)
        Me.Controls.Add(Me.Label_Memo2)
        Me.Controls.Add(Me.TextBox_Memo1)
        Me.Controls.Add(Me.Label_Memo1)
        Me.Name = "F_TargetSub"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_Memo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Memo1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Memo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Memo2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Memo3 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Memo3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Memo4 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Memo4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Memo5 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Memo5 As System.Windows.Forms.Label
    Friend WithEvents ButtonRegist As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
