<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Operation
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
        Me.Label_Place = New System.Windows.Forms.Label()
        Me.Label_Message = New System.Windows.Forms.Label()
        Me.Label_ID = New System.Windows.Forms.Label()
        Me.TextBox_ID = New System.Windows.Forms.TextBox()
        Me.Label_Result = New System.Windows.Forms.Label()
        Me.Label_CapaTitle = New System.Windows.Forms.Label()
        Me.Label_Capa = New System.Windows.Forms.Label()
        Me.Panel_Target = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button_DoujiMail = New System.Windows.Forms.Button()
        Me.Label_FeliCa = New System.Windows.Forms.Label()
        Me.Timer_FeliCa = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label_Place
        '
        Me.Label_Place.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Place.Location = New System.Drawing.Point(12, 9)
        Me.Label_Place.Name = "Label_Place"
        Me.Label_Place.Size = New System.Drawing.Size(400, 30)
        Me.Label_Place.TabIndex = 0
        Me.Label_Place.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Message
        '
        Me.Label_Message.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Message.Location = New System.Drawing.Point(12, 45)
        Me.Label_Message.Name = "Label_Message"
        Me.Label_Message.Size = New System.Drawing.Size(960, 60)
        Me.Label_Message.TabIndex = 1
        Me.Label_Message.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_ID
        '
        Me.Label_ID.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ID.Location = New System.Drawing.Point(12, 115)
        Me.Label_ID.Name = "Label_ID"
        Me.Label_ID.Size = New System.Drawing.Size(60, 32)
        Me.Label_ID.TabIndex = 2
        Me.Label_ID.Text = "ID"
        Me.Label_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ID
        '
        Me.TextBox_ID.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_ID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox_ID.Location = New System.Drawing.Point(78, 115)
        Me.TextBox_ID.Name = "TextBox_ID"
        Me.TextBox_ID.Size = New System.Drawing.Size(300, 32)
        Me.TextBox_ID.TabIndex = 3
        '
        'Label_Result
        '
        Me.Label_Result.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Result.Font = New System.Drawing.Font("Meiryo UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Result.Location = New System.Drawing.Point(12, 160)
        Me.Label_Result.Name = "Label_Result"
        Me.Label_Result.Size = New System.Drawing.Size(720, 320)
        Me.Label_Result.TabIndex = 4
        Me.Label_Result.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_CapaTitle
        '
        Me.Label_CapaTitle.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_CapaTitle.Location = New System.Drawing.Point(750, 160)
        Me.Label_CapaTitle.Name = "Label_CapaTitle"
        Me.Label_CapaTitle.Size = New System.Drawing.Size(222, 30)
        Me.Label_CapaTitle.TabIndex = 5
        Me.Label_CapaTitle.Text = "在室人数"
        Me.Label_CapaTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Capa
        '
        Me.Label_Capa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Capa.Font = New System.Drawing.Font("Meiryo UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Capa.Location = New System.Drawing.Point(750, 195)
        Me.Label_Capa.Name = "Label_Capa"
        Me.Label_Capa.Size = New System.Drawing.Size(222, 120)
        Me.Label_Capa.TabIndex = 6
        Me.Label_Capa.Text = "0"
        Me.Label_Capa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Target
        '
        Me.Panel_Target.Location = New System.Drawing.Point(12, 490)
        Me.Panel_Target.Name = "Panel_Target"
        Me.Panel_Target.Size = New System.Drawing.Size(960, 140)
        Me.Panel_Target.TabIndex = 7
        '
        'Button_DoujiMail
        '
        Me.Button_DoujiMail.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_DoujiMail.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_DoujiMail.Location = New System.Drawing.Point(750, 330)
        Me.Button_DoujiMail.Name = "Button_DoujiMail"
        Me.Button_DoujiMail.Size = New System.Drawing.Size(222, 40)
        Me.Button_DoujiMail.TabIndex = 8
        Me.Button_DoujiMail.Text = "在室者へメール"
        Me.Button_DoujiMail.UseVisualStyleBackColor = False
        '
        'Label_FeliCa
        '
        Me.Label_FeliCa.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_FeliCa.ForeColor = System.Drawing.Color.Maroon
        Me.Label_FeliCa.Location = New System.Drawing.Point(400, 115)
        Me.Label_FeliCa.Name = "Label_FeliCa"
        Me.Label_FeliCa.Size = New System.Drawing.Size(572, 32)
        Me.Label_FeliCa.TabIndex = 9
        Me.Label_FeliCa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer_FeliCa
        '
        Me.Timer_FeliCa.Interval = 500
        '
        'F_Operation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_FeliCa)
        Me.Controls.Add(Me.Button_DoujiMail)
        Me.Controls.Add(Me.Panel_Target)
        Me.Controls.Add(Me.Label_Capa)
        Me.Controls.Add(Me.Label_CapaTitle)
        Me.Controls.Add(Me.Label_Result)
        Me.Controls.Add(Me.TextBox_ID)
        Me.Controls.Add(Me.Label_ID)
        Me.Controls.Add(Me.Label_Message)
        Me.Controls.Add(Me.Label_Place)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "F_Operation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Place As Label
    Friend WithEvents Label_Message As Label
    Friend WithEvents Label_ID As Label
    Friend WithEvents TextBox_ID As TextBox
    Friend WithEvents Label_Result As Label
    Friend WithEvents Label_CapaTitle As Label
    Friend WithEvents Label_Capa As Label
    Friend WithEvents Panel_Target As FlowLayoutPanel
    Friend WithEvents Button_DoujiMail As Button
    Friend WithEvents Label_FeliCa As Label
    Friend WithEvents Timer_FeliCa As Timer
End Class
