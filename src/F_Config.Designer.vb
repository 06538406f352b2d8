<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Config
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Basic = New System.Windows.Forms.TabPage()
        Me.TabPage_Operation = New System.Windows.Forms.TabPage()
        Me.TabPage_Gen = New System.Windows.Forms.TabPage()
        Me.TabPage_Member = New System.Windows.Forms.TabPage()
        Me.Label_Password = New System.Windows.Forms.Label()
        Me.TextBox_Password = New System.Windows.Forms.TextBox()
        Me.Label_HomePath = New System.Windows.Forms.Label()
        Me.TextBox_HomePath = New System.Windows.Forms.TextBox()
        Me.Button_HomePath = New System.Windows.Forms.Button()
        Me.Label_Client = New System.Windows.Forms.Label()
        Me.TextBox_Client = New System.Windows.Forms.TextBox()
        Me.Label_License = New System.Windows.Forms.Label()
        Me.TextBox_License = New System.Windows.Forms.TextBox()
        Me.Label_Trial = New System.Windows.Forms.Label()
        Me.Label_SmtpServer = New System.Windows.Forms.Label()
        Me.TextBox_SmtpServer = New System.Windows.Forms.TextBox()
        Me.Label_SmtpPort = New System.Windows.Forms.Label()
        Me.NumericUpDown_SmtpPort = New System.Windows.Forms.NumericUpDown()
        Me.Label_MailAddress = New System.Windows.Forms.Label()
        Me.TextBox_MailAddress = New System.Windows.Forms.TextBox()
        Me.CheckBox_Auth = New System.Windows.Forms.CheckBox()
        Me.Label_AuthUser = New System.Windows.Forms.Label()
        Me.TextBox_AuthUser = New System.Windows.Forms.TextBox()
        Me.Label_AuthPassword = New System.Windows.Forms.Label()
        Me.TextBox_AuthPassword = New System.Windows.Forms.TextBox()
        Me.CheckBox_Ssl = New System.Windows.Forms.CheckBox()
        Me.Label_NotEntClient = New System.Windows.Forms.Label()
        Me.TextBox_NotEntClient = New System.Windows.Forms.TextBox()
        Me.CheckBox_NotEntSend = New System.Windows.Forms.CheckBox()
        Me.CheckBox_NonMaster = New System.Windows.Forms.CheckBox()
        Me.CheckBox_InitialFunction = New System.Windows.Forms.CheckBox()
        Me.CheckBox_EntersMailTrans = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BirthdayMessageTrans = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DisEntersMode = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DisEntersModeButton = New System.Windows.Forms.CheckBox()
        Me.CheckBox_MaxCapaRefused = New System.Windows.Forms.CheckBox()
        Me.CheckBox_MaxCapaWindow = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TargetUse = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TargetMethod = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LimitCheck = New System.Windows.Forms.CheckBox()
        Me.Label_EntersMessage = New System.Windows.Forms.Label()
        Me.TextBox_EntersMessage = New System.Windows.Forms.TextBox()
        Me.Label_ExitMessage = New System.Windows.Forms.Label()
        Me.TextBox_ExitMessage = New System.Windows.Forms.TextBox()
        Me.Label_BirthdayMessage = New System.Windows.Forms.Label()
        Me.TextBox_BirthdayMessage = New System.Windows.Forms.TextBox()
        Me.Label_DisEntersMessage = New System.Windows.Forms.Label()
        Me.TextBox_DisEntersMessage = New System.Windows.Forms.TextBox()
        Me.Label_DisExitMessage = New System.Windows.Forms.Label()
        Me.TextBox_DisExitMessage = New System.Windows.Forms.TextBox()
        Me.Label_MaxCapaMessage = New System.Windows.Forms.Label()
        Me.TextBox_MaxCapaMessage = New System.Windows.Forms.TextBox()
        Me.Label_Message = New System.Windows.Forms.Label()
        Me.TextBox_Message = New System.Windows.Forms.TextBox()
        Me.Label_MaxCapa = New System.Windows.Forms.Label()
        Me.NumericUpDown_MaxCapa = New System.Windows.Forms.NumericUpDown()
        Me.Label_MaxCapaCloseSec = New System.Windows.Forms.Label()
        Me.NumericUpDown_MaxCapaCloseSec = New System.Windows.Forms.NumericUpDown()
        Me.Label_StampTimeSpan = New System.Windows.Forms.Label()
        Me.NumericUpDown_StampTimeSpan = New System.Windows.Forms.NumericUpDown()
        Me.Label_StampInterval = New System.Windows.Forms.Label()
        Me.NumericUpDown_StampInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label_EntersBGColor = New System.Windows.Forms.Label()
        Me.TextBox_EntersBGColor = New System.Windows.Forms.TextBox()
        Me.Button_EntersBGColor = New System.Windows.Forms.Button()
        Me.Label_ExitBGColor = New System.Windows.Forms.Label()
        Me.TextBox_ExitBGColor = New System.Windows.Forms.TextBox()
        Me.Button_ExitBGColor = New System.Windows.Forms.Button()
        Me.Label_DisBGColor = New System.Windows.Forms.Label()
        Me.TextBox_DisBGColor = New System.Windows.Forms.TextBox()
        Me.Button_DisBGColor = New System.Windows.Forms.Button()
        Me.Label_EntersFontSize = New System.Windows.Forms.Label()
        Me.ComboBox_EntersFontSize = New System.Windows.Forms.ComboBox()
        Me.Label_ExitFontSize = New System.Windows.Forms.Label()
        Me.ComboBox_ExitFontSize = New System.Windows.Forms.ComboBox()
        Me.Label_DisFontSize = New System.Windows.Forms.Label()
        Me.ComboBox_DisFontSize = New System.Windows.Forms.ComboBox()
        Me.Label_MessageFontSize = New System.Windows.Forms.Label()
        Me.ComboBox_MessageFontSize = New System.Windows.Forms.ComboBox()
        Me.Label_CapaFont = New System.Windows.Forms.Label()
        Me.ComboBox_CapaFont = New System.Windows.Forms.ComboBox()
        Me.Label_EntersSound = New System.Windows.Forms.Label()
        Me.TextBox_EntersSound = New System.Windows.Forms.TextBox()
        Me.Button_EntersSound = New System.Windows.Forms.Button()
        Me.Label_ExitSound = New System.Windows.Forms.Label()
        Me.TextBox_ExitSound = New System.Windows.Forms.TextBox()
        Me.Button_ExitSound = New System.Windows.Forms.Button()
        Me.Label_T_TARGET = New System.Windows.Forms.Label()
        Me.Grid_T_TARGET = New System.Windows.Forms.DataGridView()
        Me.Label_T_PLACE = New System.Windows.Forms.Label()
        Me.Grid_T_PLACE = New System.Windows.Forms.DataGridView()
        Me.Label_T_GENERATION = New System.Windows.Forms.Label()
        Me.Grid_T_GENERATION = New System.Windows.Forms.DataGridView()
        Me.Label_T_GROUP = New System.Windows.Forms.Label()
        Me.Grid_T_GROUP = New System.Windows.Forms.DataGridView()
        Me.Label_T_CALENDAR = New System.Windows.Forms.Label()
        Me.Grid_T_CALENDAR = New System.Windows.Forms.DataGridView()
        Me.Label_T_MEMBER = New System.Windows.Forms.Label()
        Me.Grid_T_MEMBER = New System.Windows.Forms.DataGridView()
        Me.Label_T_AFFILIATION = New System.Windows.Forms.Label()
        Me.Grid_T_AFFILIATION = New System.Windows.Forms.DataGridView()
        Me.Label_T_MESSAGE = New System.Windows.Forms.Label()
        Me.Grid_T_MESSAGE = New System.Windows.Forms.DataGridView()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Basic.SuspendLayout()
        Me.TabPage_Operation.SuspendLayout()
        Me.TabPage_Gen.SuspendLayout()
        Me.TabPage_Member.SuspendLayout()
        CType(Me.NumericUpDown_SmtpPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_MaxCapa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_MaxCapaCloseSec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_StampTimeSpan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_StampInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_T_TARGET, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_T_PLACE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_T_GENERATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_T_GROUP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_T_CALENDAR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_T_MEMBER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_T_AFFILIATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_T_MESSAGE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Basic)
        Me.TabControl1.Controls.Add(Me.TabPage_Operation)
        Me.TabControl1.Controls.Add(Me.TabPage_Gen)
        Me.TabControl1.Controls.Add(Me.TabPage_Member)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Size = New System.Drawing.Size(1200, 700)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 0
        '
        'TabPage_Basic
        '
        Me.TabPage_Basic.Controls.Add(Me.Label_Password)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_Password)
        Me.TabPage_Basic.Controls.Add(Me.Label_HomePath)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_HomePath)
        Me.TabPage_Basic.Controls.Add(Me.Button_HomePath)
        Me.TabPage_Basic.Controls.Add(Me.Label_Client)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_Client)
        Me.TabPage_Basic.Controls.Add(Me.Label_License)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_License)
        Me.TabPage_Basic.Controls.Add(Me.Label_Trial)
        Me.TabPage_Basic.Controls.Add(Me.Label_SmtpServer)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_SmtpServer)
        Me.TabPage_Basic.Controls.Add(Me.Label_SmtpPort)
        Me.TabPage_Basic.Controls.Add(Me.NumericUpDown_SmtpPort)
        Me.TabPage_Basic.Controls.Add(Me.Label_MailAddress)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_MailAddress)
        Me.TabPage_Basic.Controls.Add(Me.CheckBox_Auth)
        Me.TabPage_Basic.Controls.Add(Me.Label_AuthUser)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_AuthUser)
        Me.TabPage_Basic.Controls.Add(Me.Label_AuthPassword)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_AuthPassword)
        Me.TabPage_Basic.Controls.Add(Me.CheckBox_Ssl)
        Me.TabPage_Basic.Controls.Add(Me.Label_NotEntClient)
        Me.TabPage_Basic.Controls.Add(Me.TextBox_NotEntClient)
        Me.TabPage_Basic.Controls.Add(Me.CheckBox_NotEntSend)
        Me.TabPage_Basic.AutoScroll = True
        Me.TabPage_Basic.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Basic.Size = New System.Drawing.Size(1192, 671)
        Me.TabPage_Basic.UseVisualStyleBackColor = True
        Me.TabPage_Basic.Name = "TabPage_Basic"
        Me.TabPage_Basic.TabIndex = 0
        Me.TabPage_Basic.Tag = "L500"
        Me.TabPage_Basic.Text = "基本"
        '
        'TabPage_Operation
        '
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_NonMaster)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_InitialFunction)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_EntersMailTrans)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_BirthdayMessageTrans)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_DisEntersMode)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_DisEntersModeButton)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_MaxCapaRefused)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_MaxCapaWindow)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_TargetUse)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_TargetMethod)
        Me.TabPage_Operation.Controls.Add(Me.CheckBox_LimitCheck)
        Me.TabPage_Operation.Controls.Add(Me.Label_EntersMessage)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_EntersMessage)
        Me.TabPage_Operation.Controls.Add(Me.Label_ExitMessage)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_ExitMessage)
        Me.TabPage_Operation.Controls.Add(Me.Label_BirthdayMessage)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_BirthdayMessage)
        Me.TabPage_Operation.Controls.Add(Me.Label_DisEntersMessage)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_DisEntersMessage)
        Me.TabPage_Operation.Controls.Add(Me.Label_DisExitMessage)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_DisExitMessage)
        Me.TabPage_Operation.Controls.Add(Me.Label_MaxCapaMessage)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_MaxCapaMessage)
        Me.TabPage_Operation.Controls.Add(Me.Label_Message)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_Message)
        Me.TabPage_Operation.Controls.Add(Me.Label_MaxCapa)
        Me.TabPage_Operation.Controls.Add(Me.NumericUpDown_MaxCapa)
        Me.TabPage_Operation.Controls.Add(Me.Label_MaxCapaCloseSec)
        Me.TabPage_Operation.Controls.Add(Me.NumericUpDown_MaxCapaCloseSec)
        Me.TabPage_Operation.Controls.Add(Me.Label_StampTimeSpan)
        Me.TabPage_Operation.Controls.Add(Me.NumericUpDown_StampTimeSpan)
        Me.TabPage_Operation.Controls.Add(Me.Label_StampInterval)
        Me.TabPage_Operation.Controls.Add(Me.NumericUpDown_StampInterval)
        Me.TabPage_Operation.Controls.Add(Me.Label_EntersBGColor)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_EntersBGColor)
        Me.TabPage_Operation.Controls.Add(Me.Button_EntersBGColor)
        Me.TabPage_Operation.Controls.Add(Me.Label_ExitBGColor)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_ExitBGColor)
        Me.TabPage_Operation.Controls.Add(Me.Button_ExitBGColor)
        Me.TabPage_Operation.Controls.Add(Me.Label_DisBGColor)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_DisBGColor)
        Me.TabPage_Operation.Controls.Add(Me.Button_DisBGColor)
        Me.TabPage_Operation.Controls.Add(Me.Label_EntersFontSize)
        Me.TabPage_Operation.Controls.Add(Me.ComboBox_EntersFontSize)
        Me.TabPage_Operation.Controls.Add(Me.Label_ExitFontSize)
        Me.TabPage_Operation.Controls.Add(Me.ComboBox_ExitFontSize)
        Me.TabPage_Operation.Controls.Add(Me.Label_DisFontSize)
        Me.TabPage_Operation.Controls.Add(Me.ComboBox_DisFontSize)
        Me.TabPage_Operation.Controls.Add(Me.Label_MessageFontSize)
        Me.TabPage_Operation.Controls.Add(Me.ComboBox_MessageFontSize)
        Me.TabPage_Operation.Controls.Add(Me.Label_CapaFont)
        Me.TabPage_Operation.Controls.Add(Me.ComboBox_CapaFont)
        Me.TabPage_Operation.Controls.Add(Me.Label_EntersSound)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_EntersSound)
        Me.TabPage_Operation.Controls.Add(Me.Button_EntersSound)
        Me.TabPage_Operation.Controls.Add(Me.Label_ExitSound)
        Me.TabPage_Operation.Controls.Add(Me.TextBox_ExitSound)
        Me.TabPage_Operation.Controls.Add(Me.Button_ExitSound)
        Me.TabPage_Operation.Controls.Add(Me.Label_T_TARGET)
        Me.TabPage_Operation.Controls.Add(Me.Grid_T_TARGET)
        Me.TabPage_Operation.Controls.Add(Me.Label_T_PLACE)
        Me.TabPage_Operation.Controls.Add(Me.Grid_T_PLACE)
        Me.TabPage_Operation.AutoScroll = True
        Me.TabPage_Operation.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Operation.Size = New System.Drawing.Size(1192, 671)
        Me.TabPage_Operation.UseVisualStyleBackColor = True
        Me.TabPage_Operation.Name = "TabPage_Operation"
        Me.TabPage_Operation.TabIndex = 1
        Me.TabPage_Operation.Tag = "L520"
        Me.TabPage_Operation.Text = "操作画面"
        '
        'TabPage_Gen
        '
        Me.TabPage_Gen.Controls.Add(Me.Label_T_GENERATION)
        Me.TabPage_Gen.Controls.Add(Me.Grid_T_GENERATION)
        Me.TabPage_Gen.Controls.Add(Me.Label_T_GROUP)
        Me.TabPage_Gen.Controls.Add(Me.Grid_T_GROUP)
        Me.TabPage_Gen.Controls.Add(Me.Label_T_CALENDAR)
        Me.TabPage_Gen.Controls.Add(Me.Grid_T_CALENDAR)
        Me.TabPage_Gen.AutoScroll = True
        Me.TabPage_Gen.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Gen.Size = New System.Drawing.Size(1192, 671)
        Me.TabPage_Gen.UseVisualStyleBackColor = True
        Me.TabPage_Gen.Name = "TabPage_Gen"
        Me.TabPage_Gen.TabIndex = 2
        Me.TabPage_Gen.Tag = "L550"
        Me.TabPage_Gen.Text = "世代とグループ"
        '
        'TabPage_Member
        '
        Me.TabPage_Member.Controls.Add(Me.Label_T_MEMBER)
        Me.TabPage_Member.Controls.Add(Me.Grid_T_MEMBER)
        Me.TabPage_Member.Controls.Add(Me.Label_T_AFFILIATION)
        Me.TabPage_Member.Controls.Add(Me.Grid_T_AFFILIATION)
        Me.TabPage_Member.Controls.Add(Me.Label_T_MESSAGE)
        Me.TabPage_Member.Controls.Add(Me.Grid_T_MESSAGE)
        Me.TabPage_Member.AutoScroll = True
        Me.TabPage_Member.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Member.Size = New System.Drawing.Size(1192, 671)
        Me.TabPage_Member.UseVisualStyleBackColor = True
        Me.TabPage_Member.Name = "TabPage_Member"
        Me.TabPage_Member.TabIndex = 3
        Me.TabPage_Member.Tag = "L560"
        Me.TabPage_Member.Text = "メンバー"
        '
        'Label_Password
        '
        Me.Label_Password.Location = New System.Drawing.Point(20, 15)
        Me.Label_Password.Name = "Label_Password"
        Me.Label_Password.Size = New System.Drawing.Size(190, 24)
        Me.Label_Password.TabIndex = 0
        Me.Label_Password.Tag = "L501"
        Me.Label_Password.Text = "管理者パスワード"
        Me.Label_Password.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Password
        '
        Me.TextBox_Password.Location = New System.Drawing.Point(220, 15)
        Me.TextBox_Password.Name = "TextBox_Password"
        Me.TextBox_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TextBox_Password.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_Password.TabIndex = 1
        Me.TextBox_Password.Tag = "SYSTEM/USER"
        '
        'Label_HomePath
        '
        Me.Label_HomePath.Location = New System.Drawing.Point(20, 47)
        Me.Label_HomePath.Name = "Label_HomePath"
        Me.Label_HomePath.Size = New System.Drawing.Size(190, 24)
        Me.Label_HomePath.TabIndex = 2
        Me.Label_HomePath.Tag = "L502"
        Me.Label_HomePath.Text = "ホームフォルダ"
        Me.Label_HomePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_HomePath
        '
        Me.TextBox_HomePath.Location = New System.Drawing.Point(220, 47)
        Me.TextBox_HomePath.Name = "TextBox_HomePath"
        Me.TextBox_HomePath.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_HomePath.TabIndex = 3
        Me.TextBox_HomePath.Tag = "SYSTEM/HOMEPATH"
        '
        'Button_HomePath
        '
        Me.Button_HomePath.Location = New System.Drawing.Point(630, 46)
        Me.Button_HomePath.Name = "Button_HomePath"
        Me.Button_HomePath.Size = New System.Drawing.Size(80, 26)
        Me.Button_HomePath.TabIndex = 4
        Me.Button_HomePath.Tag = "L530"
        Me.Button_HomePath.Text = "参照"
        Me.Button_HomePath.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_HomePath.UseVisualStyleBackColor = False
        '
        'Label_Client
        '
        Me.Label_Client.Location = New System.Drawing.Point(20, 79)
        Me.Label_Client.Name = "Label_Client"
        Me.Label_Client.Size = New System.Drawing.Size(190, 24)
        Me.Label_Client.TabIndex = 5
        Me.Label_Client.Tag = "L503"
        Me.Label_Client.Text = "この端末の名前"
        Me.Label_Client.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Client
        '
        Me.TextBox_Client.Location = New System.Drawing.Point(220, 79)
        Me.TextBox_Client.Name = "TextBox_Client"
        Me.TextBox_Client.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_Client.TabIndex = 6
        Me.TextBox_Client.Tag = "PLACE/"
        '
        'Label_License
        '
        Me.Label_License.Location = New System.Drawing.Point(20, 111)
        Me.Label_License.Name = "Label_License"
        Me.Label_License.Size = New System.Drawing.Size(190, 24)
        Me.Label_License.TabIndex = 7
        Me.Label_License.Tag = "L504"
        Me.Label_License.Text = "ライセンスキー"
        Me.Label_License.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_License
        '
        Me.TextBox_License.Location = New System.Drawing.Point(220, 111)
        Me.TextBox_License.Name = "TextBox_License"
        Me.TextBox_License.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_License.TabIndex = 8
        Me.TextBox_License.Tag = "LICENSE/REGISTKEY"
        '
        'Label_Trial
        '
        Me.Label_Trial.Location = New System.Drawing.Point(630, 111)
        Me.Label_Trial.Name = "Label_Trial"
        Me.Label_Trial.Size = New System.Drawing.Size(300, 24)
        Me.Label_Trial.TabIndex = 9
        Me.Label_Trial.Text = ""
        Me.Label_Trial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_SmtpServer
        '
        Me.Label_SmtpServer.Location = New System.Drawing.Point(20, 143)
        Me.Label_SmtpServer.Name = "Label_SmtpServer"
        Me.Label_SmtpServer.Size = New System.Drawing.Size(190, 24)
        Me.Label_SmtpServer.TabIndex = 10
        Me.Label_SmtpServer.Tag = "L505"
        Me.Label_SmtpServer.Text = "SMTPサーバー"
        Me.Label_SmtpServer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_SmtpServer
        '
        Me.TextBox_SmtpServer.Location = New System.Drawing.Point(220, 143)
        Me.TextBox_SmtpServer.Name = "TextBox_SmtpServer"
        Me.TextBox_SmtpServer.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_SmtpServer.TabIndex = 11
        Me.TextBox_SmtpServer.Tag = "MAIL/SMTPSERVER"
        '
        'Label_SmtpPort
        '
        Me.Label_SmtpPort.Location = New System.Drawing.Point(20, 175)
        Me.Label_SmtpPort.Name = "Label_SmtpPort"
        Me.Label_SmtpPort.Size = New System.Drawing.Size(190, 24)
        Me.Label_SmtpPort.TabIndex = 12
        Me.Label_SmtpPort.Tag = "L506"
        Me.Label_SmtpPort.Text = "SMTPポート"
        Me.Label_SmtpPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown_SmtpPort
        '
        Me.NumericUpDown_SmtpPort.Location = New System.Drawing.Point(220, 175)
        Me.NumericUpDown_SmtpPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown_SmtpPort.Name = "NumericUpDown_SmtpPort"
        Me.NumericUpDown_SmtpPort.Value = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumericUpDown_SmtpPort.Size = New System.Drawing.Size(120, 24)
        Me.NumericUpDown_SmtpPort.TabIndex = 13
        Me.NumericUpDown_SmtpPort.Tag = "MAIL/SMTPPORT"
        '
        'Label_MailAddress
        '
        Me.Label_MailAddress.Location = New System.Drawing.Point(20, 207)
        Me.Label_MailAddress.Name = "Label_MailAddress"
        Me.Label_MailAddress.Size = New System.Drawing.Size(190, 24)
        Me.Label_MailAddress.TabIndex = 14
        Me.Label_MailAddress.Tag = "L507"
        Me.Label_MailAddress.Text = "送信者メールアドレス"
        Me.Label_MailAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_MailAddress
        '
        Me.TextBox_MailAddress.Location = New System.Drawing.Point(220, 207)
        Me.TextBox_MailAddress.Name = "TextBox_MailAddress"
        Me.TextBox_MailAddress.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_MailAddress.TabIndex = 15
        Me.TextBox_MailAddress.Tag = "MAIL/MAILADDRESS"
        '
        'CheckBox_Auth
        '
        Me.CheckBox_Auth.Location = New System.Drawing.Point(220, 239)
        Me.CheckBox_Auth.Name = "CheckBox_Auth"
        Me.CheckBox_Auth.Size = New System.Drawing.Size(400, 24)
        Me.CheckBox_Auth.TabIndex = 16
        Me.CheckBox_Auth.Tag = "L508:MAIL/AUTH"
        Me.CheckBox_Auth.Text = "SMTP認証を使う"
        '
        'Label_AuthUser
        '
        Me.Label_AuthUser.Location = New System.Drawing.Point(20, 271)
        Me.Label_AuthUser.Name = "Label_AuthUser"
        Me.Label_AuthUser.Size = New System.Drawing.Size(190, 24)
        Me.Label_AuthUser.TabIndex = 17
        Me.Label_AuthUser.Tag = "L509"
        Me.Label_AuthUser.Text = "認証ユーザー"
        Me.Label_AuthUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_AuthUser
        '
        Me.TextBox_AuthUser.Location = New System.Drawing.Point(220, 271)
        Me.TextBox_AuthUser.Name = "TextBox_AuthUser"
        Me.TextBox_AuthUser.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_AuthUser.TabIndex = 18
        Me.TextBox_AuthUser.Tag = "MAIL/AUTHUSER"
        '
        'Label_AuthPassword
        '
        Me.Label_AuthPassword.Location = New System.Drawing.Point(20, 303)
        Me.Label_AuthPassword.Name = "Label_AuthPassword"
        Me.Label_AuthPassword.Size = New System.Drawing.Size(190, 24)
        Me.Label_AuthPassword.TabIndex = 19
        Me.Label_AuthPassword.Tag = "L510"
        Me.Label_AuthPassword.Text = "認証パスワード"
        Me.Label_AuthPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_AuthPassword
        '
        Me.TextBox_AuthPassword.Location = New System.Drawing.Point(220, 303)
        Me.TextBox_AuthPassword.Name = "TextBox_AuthPassword"
        Me.TextBox_AuthPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TextBox_AuthPassword.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_AuthPassword.TabIndex = 20
        Me.TextBox_AuthPassword.Tag = "MAIL/AUTHPASSWORD"
        '
        'CheckBox_Ssl
        '
        Me.CheckBox_Ssl.Location = New System.Drawing.Point(220, 335)
        Me.CheckBox_Ssl.Name = "CheckBox_Ssl"
        Me.CheckBox_Ssl.Size = New System.Drawing.Size(400, 24)
        Me.CheckBox_Ssl.TabIndex = 21
        Me.CheckBox_Ssl.Tag = "L511:MAIL/SSL"
        Me.CheckBox_Ssl.Text = "SSLを使う"
        '
        'Label_NotEntClient
        '
        Me.Label_NotEntClient.Location = New System.Drawing.Point(20, 367)
        Me.Label_NotEntClient.Name = "Label_NotEntClient"
        Me.Label_NotEntClient.Size = New System.Drawing.Size(190, 24)
        Me.Label_NotEntClient.TabIndex = 22
        Me.Label_NotEntClient.Tag = "L512"
        Me.Label_NotEntClient.Text = "未入室メールを送る端末の名前"
        Me.Label_NotEntClient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_NotEntClient
        '
        Me.TextBox_NotEntClient.Location = New System.Drawing.Point(220, 367)
        Me.TextBox_NotEntClient.Name = "TextBox_NotEntClient"
        Me.TextBox_NotEntClient.Size = New System.Drawing.Size(400, 24)
        Me.TextBox_NotEntClient.TabIndex = 23
        Me.TextBox_NotEntClient.Tag = "NOTENTMAIL/CLIENT"
        '
        'CheckBox_NotEntSend
        '
        Me.CheckBox_NotEntSend.Location = New System.Drawing.Point(220, 399)
        Me.CheckBox_NotEntSend.Name = "CheckBox_NotEntSend"
        Me.CheckBox_NotEntSend.Size = New System.Drawing.Size(400, 24)
        Me.CheckBox_NotEntSend.TabIndex = 24
        Me.CheckBox_NotEntSend.Tag = "L513:NOTENTMAIL/SEND"
        Me.CheckBox_NotEntSend.Text = "未入室メールを送る"
        '
        'CheckBox_NonMaster
        '
        Me.CheckBox_NonMaster.Location = New System.Drawing.Point(15, 10)
        Me.CheckBox_NonMaster.Name = "CheckBox_NonMaster"
        Me.CheckBox_NonMaster.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_NonMaster.TabIndex = 0
        Me.CheckBox_NonMaster.Tag = "L521:OPERATION/NONMASTER"
        Me.CheckBox_NonMaster.Text = "名簿にないIDも記録する"
        '
        'CheckBox_InitialFunction
        '
        Me.CheckBox_InitialFunction.Location = New System.Drawing.Point(15, 34)
        Me.CheckBox_InitialFunction.Name = "CheckBox_InitialFunction"
        Me.CheckBox_InitialFunction.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_InitialFunction.TabIndex = 1
        Me.CheckBox_InitialFunction.Tag = "L522:OPERATION/INITIAL_FUNCTION"
        Me.CheckBox_InitialFunction.Text = "起動時に操作画面を開く"
        '
        'CheckBox_EntersMailTrans
        '
        Me.CheckBox_EntersMailTrans.Location = New System.Drawing.Point(15, 58)
        Me.CheckBox_EntersMailTrans.Name = "CheckBox_EntersMailTrans"
        Me.CheckBox_EntersMailTrans.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_EntersMailTrans.TabIndex = 2
        Me.CheckBox_EntersMailTrans.Tag = "L523:OPERATION/ENTERS_MAIL_TRANS"
        Me.CheckBox_EntersMailTrans.Text = "入退室をメールで知らせる"
        '
        'CheckBox_BirthdayMessageTrans
        '
        Me.CheckBox_BirthdayMessageTrans.Location = New System.Drawing.Point(15, 82)
        Me.CheckBox_BirthdayMessageTrans.Name = "CheckBox_BirthdayMessageTrans"
        Me.CheckBox_BirthdayMessageTrans.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_BirthdayMessageTrans.TabIndex = 3
        Me.CheckBox_BirthdayMessageTrans.Tag = "L524:OPERATION/BIRTHDAY_MESSAGE_TRANS"
        Me.CheckBox_BirthdayMessageTrans.Text = "誕生日メッセージを表示する"
        '
        'CheckBox_DisEntersMode
        '
        Me.CheckBox_DisEntersMode.Location = New System.Drawing.Point(15, 106)
        Me.CheckBox_DisEntersMode.Name = "CheckBox_DisEntersMode"
        Me.CheckBox_DisEntersMode.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_DisEntersMode.TabIndex = 4
        Me.CheckBox_DisEntersMode.Tag = "L525:OPERATION/DIS_ENTERS_MODE"
        Me.CheckBox_DisEntersMode.Text = "退室時に中止記録を選ぶ"
        '
        'CheckBox_DisEntersModeButton
        '
        Me.CheckBox_DisEntersModeButton.Location = New System.Drawing.Point(15, 130)
        Me.CheckBox_DisEntersModeButton.Name = "CheckBox_DisEntersModeButton"
        Me.CheckBox_DisEntersModeButton.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_DisEntersModeButton.TabIndex = 5
        Me.CheckBox_DisEntersModeButton.Tag = "L526:OPERATION/DIS_ENTERS_MODE_BUTTON"
        Me.CheckBox_DisEntersModeButton.Text = "中止記録をボタンで選ぶ"
        '
        'CheckBox_MaxCapaRefused
        '
        Me.CheckBox_MaxCapaRefused.Location = New System.Drawing.Point(15, 154)
        Me.CheckBox_MaxCapaRefused.Name = "CheckBox_MaxCapaRefused"
        Me.CheckBox_MaxCapaRefused.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_MaxCapaRefused.TabIndex = 6
        Me.CheckBox_MaxCapaRefused.Tag = "L527:OPERATION/MAX_CAPA_REFUSED"
        Me.CheckBox_MaxCapaRefused.Text = "定員を超える入室を断る"
        '
        'CheckBox_MaxCapaWindow
        '
        Me.CheckBox_MaxCapaWindow.Location = New System.Drawing.Point(15, 178)
        Me.CheckBox_MaxCapaWindow.Name = "CheckBox_MaxCapaWindow"
        Me.CheckBox_MaxCapaWindow.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_MaxCapaWindow.TabIndex = 7
        Me.CheckBox_MaxCapaWindow.Tag = "L528:OPERATION/MAX_CAPA_WINDOW"
        Me.CheckBox_MaxCapaWindow.Text = "定員に達したことを表示する"
        '
        'CheckBox_TargetUse
        '
        Me.CheckBox_TargetUse.Location = New System.Drawing.Point(15, 202)
        Me.CheckBox_TargetUse.Name = "CheckBox_TargetUse"
        Me.CheckBox_TargetUse.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_TargetUse.TabIndex = 8
        Me.CheckBox_TargetUse.Tag = "L529:OPERATION/TARGET_USE"
        Me.CheckBox_TargetUse.Text = "対象を使う"
        '
        'CheckBox_TargetMethod
        '
        Me.CheckBox_TargetMethod.Location = New System.Drawing.Point(15, 226)
        Me.CheckBox_TargetMethod.Name = "CheckBox_TargetMethod"
        Me.CheckBox_TargetMethod.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_TargetMethod.TabIndex = 9
        Me.CheckBox_TargetMethod.Tag = "L531:OPERATION/TARGET_METHOD"
        Me.CheckBox_TargetMethod.Text = "対象をコードで入力する"
        '
        'CheckBox_LimitCheck
        '
        Me.CheckBox_LimitCheck.Location = New System.Drawing.Point(15, 250)
        Me.CheckBox_LimitCheck.Name = "CheckBox_LimitCheck"
        Me.CheckBox_LimitCheck.Size = New System.Drawing.Size(260, 22)
        Me.CheckBox_LimitCheck.TabIndex = 10
        Me.CheckBox_LimitCheck.Tag = "L532:OPERATION/LIMIT_CHECK"
        Me.CheckBox_LimitCheck.Text = "上限時間を確かめる"
        '
        'Label_EntersMessage
        '
        Me.Label_EntersMessage.Location = New System.Drawing.Point(290, 10)
        Me.Label_EntersMessage.Name = "Label_EntersMessage"
        Me.Label_EntersMessage.Size = New System.Drawing.Size(170, 24)
        Me.Label_EntersMessage.TabIndex = 11
        Me.Label_EntersMessage.Tag = "L533"
        Me.Label_EntersMessage.Text = "入室メッセージ"
        Me.Label_EntersMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_EntersMessage
        '
        Me.TextBox_EntersMessage.Location = New System.Drawing.Point(460, 10)
        Me.TextBox_EntersMessage.Name = "TextBox_EntersMessage"
        Me.TextBox_EntersMessage.Size = New System.Drawing.Size(330, 24)
        Me.TextBox_EntersMessage.TabIndex = 12
        Me.TextBox_EntersMessage.Tag = "OPERATION/ENTERS_MESSAGE"
        '
        'Label_ExitMessage
        '
        Me.Label_ExitMessage.Location = New System.Drawing.Point(290, 40)
        Me.Label_ExitMessage.Name = "Label_ExitMessage"
        Me.Label_ExitMessage.Size = New System.Drawing.Size(170, 24)
        Me.Label_ExitMessage.TabIndex = 13
        Me.Label_ExitMessage.Tag = "L534"
        Me.Label_ExitMessage.Text = "退室メッセージ"
        Me.Label_ExitMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ExitMessage
        '
        Me.TextBox_ExitMessage.Location = New System.Drawing.Point(460, 40)
        Me.TextBox_ExitMessage.Name = "TextBox_ExitMessage"
        Me.TextBox_ExitMessage.Size = New System.Drawing.Size(330, 24)
        Me.TextBox_ExitMessage.TabIndex = 14
        Me.TextBox_ExitMessage.Tag = "OPERATION/EXIT_MESSAGE"
        '
        'Label_BirthdayMessage
        '
        Me.Label_BirthdayMessage.Location = New System.Drawing.Point(290, 70)
        Me.Label_BirthdayMessage.Name = "Label_BirthdayMessage"
        Me.Label_BirthdayMessage.Size = New System.Drawing.Size(170, 24)
        Me.Label_BirthdayMessage.TabIndex = 15
        Me.Label_BirthdayMessage.Tag = "L535"
        Me.Label_BirthdayMessage.Text = "誕生日メッセージ"
        Me.Label_BirthdayMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_BirthdayMessage
        '
        Me.TextBox_BirthdayMessage.Location = New System.Drawing.Point(460, 70)
        Me.TextBox_BirthdayMessage.Name = "TextBox_BirthdayMessage"
        Me.TextBox_BirthdayMessage.Size = New System.Drawing.Size(330, 24)
        Me.TextBox_BirthdayMessage.TabIndex = 16
        Me.TextBox_BirthdayMessage.Tag = "OPERATION/BIRTHDAY_MESSAGE"
        '
        'Label_DisEntersMessage
        '
        Me.Label_DisEntersMessage.Location = New System.Drawing.Point(290, 100)
        Me.Label_DisEntersMessage.Name = "Label_DisEntersMessage"
        Me.Label_DisEntersMessage.Size = New System.Drawing.Size(170, 24)
        Me.Label_DisEntersMessage.TabIndex = 17
        Me.Label_DisEntersMessage.Tag = "L536"
        Me.Label_DisEntersMessage.Text = "中止記録のメッセージ"
        Me.Label_DisEntersMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_DisEntersMessage
        '
        Me.TextBox_DisEntersMessage.Location = New System.Drawing.Point(460, 100)
        Me.TextBox_DisEntersMessage.Name = "TextBox_DisEntersMessage"
        Me.TextBox_DisEntersMessage.Size = New System.Drawing.Size(330, 24)
        Me.TextBox_DisEntersMessage.TabIndex = 18
        Me.TextBox_DisEntersMessage.Tag = "OPERATION/DIS_ENTERS_MESSAGE"
        '
        'Label_DisExitMessage
        '
        Me.Label_DisExitMessage.Location = New System.Drawing.Point(290, 130)
        Me.Label_DisExitMessage.Name = "Label_DisExitMessage"
        Me.Label_DisExitMessage.Size = New System.Drawing.Size(170, 24)
        Me.Label_DisExitMessage.TabIndex = 19
        Me.Label_DisExitMessage.Tag = "L537"
        Me.Label_DisExitMessage.Text = "中止記録時の退室メッセージ"
        Me.Label_DisExitMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_DisExitMessage
        '
        Me.TextBox_DisExitMessage.Location = New System.Drawing.Point(460, 130)
        Me.TextBox_DisExitMessage.Name = "TextBox_DisExitMessage"
        Me.TextBox_DisExitMessage.Size = New System.Drawing.Size(330, 24)
        Me.TextBox_DisExitMessage.TabIndex = 20
        Me.TextBox_DisExitMessage.Tag = "OPERATION/DIS_EXIT_MESSAGE"
        '
        'Label_MaxCapaMessage
        '
        Me.Label_MaxCapaMessage.Location = New System.Drawing.Point(290, 160)
        Me.Label_MaxCapaMessage.Name = "Label_MaxCapaMessage"
        Me.Label_MaxCapaMessage.Size = New System.Drawing.Size(170, 24)
        Me.Label_MaxCapaMessage.TabIndex = 21
        Me.Label_MaxCapaMessage.Tag = "L538"
        Me.Label_MaxCapaMessage.Text = "定員のメッセージ"
        Me.Label_MaxCapaMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_MaxCapaMessage
        '
        Me.TextBox_MaxCapaMessage.Location = New System.Drawing.Point(460, 160)
        Me.TextBox_MaxCapaMessage.Name = "TextBox_MaxCapaMessage"
        Me.TextBox_MaxCapaMessage.Size = New System.Drawing.Size(330, 24)
        Me.TextBox_MaxCapaMessage.TabIndex = 22
        Me.TextBox_MaxCapaMessage.Tag = "OPERATION/MAX_CAPA_MESSAGE"
        '
        'Label_Message
        '
        Me.Label_Message.Location = New System.Drawing.Point(290, 190)
        Me.Label_Message.Name = "Label_Message"
        Me.Label_Message.Size = New System.Drawing.Size(170, 24)
        Me.Label_Message.TabIndex = 23
        Me.Label_Message.Tag = "L539"
        Me.Label_Message.Text = "常時表示のメッセージ"
        Me.Label_Message.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Message
        '
        Me.TextBox_Message.Location = New System.Drawing.Point(460, 190)
        Me.TextBox_Message.Name = "TextBox_Message"
        Me.TextBox_Message.Size = New System.Drawing.Size(330, 24)
        Me.TextBox_Message.TabIndex = 24
        Me.TextBox_Message.Tag = "OPERATION/MESSAGE"
        '
        'Label_MaxCapa
        '
        Me.Label_MaxCapa.Location = New System.Drawing.Point(290, 220)
        Me.Label_MaxCapa.Name = "Label_MaxCapa"
        Me.Label_MaxCapa.Size = New System.Drawing.Size(170, 24)
        Me.Label_MaxCapa.TabIndex = 25
        Me.Label_MaxCapa.Tag = "L541"
        Me.Label_MaxCapa.Text = "定員"
        Me.Label_MaxCapa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown_MaxCapa
        '
        Me.NumericUpDown_MaxCapa.Location = New System.Drawing.Point(460, 220)
        Me.NumericUpDown_MaxCapa.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown_MaxCapa.Name = "NumericUpDown_MaxCapa"
        Me.NumericUpDown_MaxCapa.Value = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDown_MaxCapa.Size = New System.Drawing.Size(100, 24)
        Me.NumericUpDown_MaxCapa.TabIndex = 26
        Me.NumericUpDown_MaxCapa.Tag = "OPERATION/MAX_CAPA"
        '
        'Label_MaxCapaCloseSec
        '
        Me.Label_MaxCapaCloseSec.Location = New System.Drawing.Point(290, 250)
        Me.Label_MaxCapaCloseSec.Name = "Label_MaxCapaCloseSec"
        Me.Label_MaxCapaCloseSec.Size = New System.Drawing.Size(170, 24)
        Me.Label_MaxCapaCloseSec.TabIndex = 27
        Me.Label_MaxCapaCloseSec.Tag = "L542"
        Me.Label_MaxCapaCloseSec.Text = "定員表示の秒数"
        Me.Label_MaxCapaCloseSec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown_MaxCapaCloseSec
        '
        Me.NumericUpDown_MaxCapaCloseSec.Location = New System.Drawing.Point(460, 250)
        Me.NumericUpDown_MaxCapaCloseSec.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown_MaxCapaCloseSec.Name = "NumericUpDown_MaxCapaCloseSec"
        Me.NumericUpDown_MaxCapaCloseSec.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_MaxCapaCloseSec.Size = New System.Drawing.Size(100, 24)
        Me.NumericUpDown_MaxCapaCloseSec.TabIndex = 28
        Me.NumericUpDown_MaxCapaCloseSec.Tag = "OPERATION/MAX_CAPA_CLOSE_SEC"
        '
        'Label_StampTimeSpan
        '
        Me.Label_StampTimeSpan.Location = New System.Drawing.Point(290, 280)
        Me.Label_StampTimeSpan.Name = "Label_StampTimeSpan"
        Me.Label_StampTimeSpan.Size = New System.Drawing.Size(170, 24)
        Me.Label_StampTimeSpan.TabIndex = 29
        Me.Label_StampTimeSpan.Tag = "L543"
        Me.Label_StampTimeSpan.Text = "スタンプの時間(分)"
        Me.Label_StampTimeSpan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown_StampTimeSpan
        '
        Me.NumericUpDown_StampTimeSpan.Location = New System.Drawing.Point(460, 280)
        Me.NumericUpDown_StampTimeSpan.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown_StampTimeSpan.Name = "NumericUpDown_StampTimeSpan"
        Me.NumericUpDown_StampTimeSpan.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDown_StampTimeSpan.Size = New System.Drawing.Size(100, 24)
        Me.NumericUpDown_StampTimeSpan.TabIndex = 30
        Me.NumericUpDown_StampTimeSpan.Tag = "OPERATION/STAMP_TIMESPAN"
        '
        'Label_StampInterval
        '
        Me.Label_StampInterval.Location = New System.Drawing.Point(290, 310)
        Me.Label_StampInterval.Name = "Label_StampInterval"
        Me.Label_StampInterval.Size = New System.Drawing.Size(170, 24)
        Me.Label_StampInterval.TabIndex = 31
        Me.Label_StampInterval.Tag = "L544"
        Me.Label_StampInterval.Text = "スタンプの控除(分)"
        Me.Label_StampInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown_StampInterval
        '
        Me.NumericUpDown_StampInterval.Location = New System.Drawing.Point(460, 310)
        Me.NumericUpDown_StampInterval.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown_StampInterval.Name = "NumericUpDown_StampInterval"
        Me.NumericUpDown_StampInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_StampInterval.Size = New System.Drawing.Size(100, 24)
        Me.NumericUpDown_StampInterval.TabIndex = 32
        Me.NumericUpDown_StampInterval.Tag = "OPERATION/STAMP_INTERVAL"
        '
        'Label_EntersBGColor
        '
        Me.Label_EntersBGColor.Location = New System.Drawing.Point(810, 10)
        Me.Label_EntersBGColor.Name = "Label_EntersBGColor"
        Me.Label_EntersBGColor.Size = New System.Drawing.Size(150, 24)
        Me.Label_EntersBGColor.TabIndex = 33
        Me.Label_EntersBGColor.Tag = "L545"
        Me.Label_EntersBGColor.Text = "入室の背景色"
        Me.Label_EntersBGColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_EntersBGColor
        '
        Me.TextBox_EntersBGColor.Location = New System.Drawing.Point(960, 10)
        Me.TextBox_EntersBGColor.Name = "TextBox_EntersBGColor"
        Me.TextBox_EntersBGColor.ReadOnly = True
        Me.TextBox_EntersBGColor.Size = New System.Drawing.Size(80, 24)
        Me.TextBox_EntersBGColor.TabIndex = 34
        Me.TextBox_EntersBGColor.Tag = "OPERATION/ENTERS_BGCOLOR"
        '
        'Button_EntersBGColor
        '
        Me.Button_EntersBGColor.Location = New System.Drawing.Point(1045, 9)
        Me.Button_EntersBGColor.Name = "Button_EntersBGColor"
        Me.Button_EntersBGColor.Size = New System.Drawing.Size(70, 26)
        Me.Button_EntersBGColor.TabIndex = 35
        Me.Button_EntersBGColor.Tag = "L548"
        Me.Button_EntersBGColor.Text = "選択"
        Me.Button_EntersBGColor.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_EntersBGColor.UseVisualStyleBackColor = False
        '
        'Label_ExitBGColor
        '
        Me.Label_ExitBGColor.Location = New System.Drawing.Point(810, 40)
        Me.Label_ExitBGColor.Name = "Label_ExitBGColor"
        Me.Label_ExitBGColor.Size = New System.Drawing.Size(150, 24)
        Me.Label_ExitBGColor.TabIndex = 36
        Me.Label_ExitBGColor.Tag = "L546"
        Me.Label_ExitBGColor.Text = "退室の背景色"
        Me.Label_ExitBGColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ExitBGColor
        '
        Me.TextBox_ExitBGColor.Location = New System.Drawing.Point(960, 40)
        Me.TextBox_ExitBGColor.Name = "TextBox_ExitBGColor"
        Me.TextBox_ExitBGColor.ReadOnly = True
        Me.TextBox_ExitBGColor.Size = New System.Drawing.Size(80, 24)
        Me.TextBox_ExitBGColor.TabIndex = 37
        Me.TextBox_ExitBGColor.Tag = "OPERATION/EXIT_BGCOLOR"
        '
        'Button_ExitBGColor
        '
        Me.Button_ExitBGColor.Location = New System.Drawing.Point(1045, 39)
        Me.Button_ExitBGColor.Name = "Button_ExitBGColor"
        Me.Button_ExitBGColor.Size = New System.Drawing.Size(70, 26)
        Me.Button_ExitBGColor.TabIndex = 38
        Me.Button_ExitBGColor.Tag = "L548"
        Me.Button_ExitBGColor.Text = "選択"
        Me.Button_ExitBGColor.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_ExitBGColor.UseVisualStyleBackColor = False
        '
        'Label_DisBGColor
        '
        Me.Label_DisBGColor.Location = New System.Drawing.Point(810, 70)
        Me.Label_DisBGColor.Name = "Label_DisBGColor"
        Me.Label_DisBGColor.Size = New System.Drawing.Size(150, 24)
        Me.Label_DisBGColor.TabIndex = 39
        Me.Label_DisBGColor.Tag = "L547"
        Me.Label_DisBGColor.Text = "中止記録の背景色"
        Me.Label_DisBGColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_DisBGColor
        '
        Me.TextBox_DisBGColor.Location = New System.Drawing.Point(960, 70)
        Me.TextBox_DisBGColor.Name = "TextBox_DisBGColor"
        Me.TextBox_DisBGColor.ReadOnly = True
        Me.TextBox_DisBGColor.Size = New System.Drawing.Size(80, 24)
        Me.TextBox_DisBGColor.TabIndex = 40
        Me.TextBox_DisBGColor.Tag = "OPERATION/DIS_BGCOLOR"
        '
        'Button_DisBGColor
        '
        Me.Button_DisBGColor.Location = New System.Drawing.Point(1045, 69)
        Me.Button_DisBGColor.Name = "Button_DisBGColor"
        Me.Button_DisBGColor.Size = New System.Drawing.Size(70, 26)
        Me.Button_DisBGColor.TabIndex = 41
        Me.Button_DisBGColor.Tag = "L548"
        Me.Button_DisBGColor.Text = "選択"
        Me.Button_DisBGColor.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_DisBGColor.UseVisualStyleBackColor = False
        '
        'Label_EntersFontSize
        '
        Me.Label_EntersFontSize.Location = New System.Drawing.Point(810, 100)
        Me.Label_EntersFontSize.Name = "Label_EntersFontSize"
        Me.Label_EntersFontSize.Size = New System.Drawing.Size(150, 24)
        Me.Label_EntersFontSize.TabIndex = 42
        Me.Label_EntersFontSize.Tag = "L551"
        Me.Label_EntersFontSize.Text = "入室の文字サイズ"
        Me.Label_EntersFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_EntersFontSize
        '
        Me.ComboBox_EntersFontSize.Location = New System.Drawing.Point(960, 100)
        Me.ComboBox_EntersFontSize.Name = "ComboBox_EntersFontSize"
        Me.ComboBox_EntersFontSize.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_EntersFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_EntersFontSize.TabIndex = 43
        Me.ComboBox_EntersFontSize.Tag = "OPERATION/ENTERS_FONTSIZE"
        '
        'Label_ExitFontSize
        '
        Me.Label_ExitFontSize.Location = New System.Drawing.Point(810, 130)
        Me.Label_ExitFontSize.Name = "Label_ExitFontSize"
        Me.Label_ExitFontSize.Size = New System.Drawing.Size(150, 24)
        Me.Label_ExitFontSize.TabIndex = 44
        Me.Label_ExitFontSize.Tag = "L552"
        Me.Label_ExitFontSize.Text = "退室の文字サイズ"
        Me.Label_ExitFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_ExitFontSize
        '
        Me.ComboBox_ExitFontSize.Location = New System.Drawing.Point(960, 130)
        Me.ComboBox_ExitFontSize.Name = "ComboBox_ExitFontSize"
        Me.ComboBox_ExitFontSize.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_ExitFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ExitFontSize.TabIndex = 45
        Me.ComboBox_ExitFontSize.Tag = "OPERATION/EXIT_FONTSIZE"
        '
        'Label_DisFontSize
        '
        Me.Label_DisFontSize.Location = New System.Drawing.Point(810, 160)
        Me.Label_DisFontSize.Name = "Label_DisFontSize"
        Me.Label_DisFontSize.Size = New System.Drawing.Size(150, 24)
        Me.Label_DisFontSize.TabIndex = 46
        Me.Label_DisFontSize.Tag = "L553"
        Me.Label_DisFontSize.Text = "中止記録の文字サイズ"
        Me.Label_DisFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_DisFontSize
        '
        Me.ComboBox_DisFontSize.Location = New System.Drawing.Point(960, 160)
        Me.ComboBox_DisFontSize.Name = "ComboBox_DisFontSize"
        Me.ComboBox_DisFontSize.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_DisFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DisFontSize.TabIndex = 47
        Me.ComboBox_DisFontSize.Tag = "OPERATION/DIS_FONTSIZE"
        '
        'Label_MessageFontSize
        '
        Me.Label_MessageFontSize.Location = New System.Drawing.Point(810, 190)
        Me.Label_MessageFontSize.Name = "Label_MessageFontSize"
        Me.Label_MessageFontSize.Size = New System.Drawing.Size(150, 24)
        Me.Label_MessageFontSize.TabIndex = 48
        Me.Label_MessageFontSize.Tag = "L554"
        Me.Label_MessageFontSize.Text = "メッセージの文字サイズ"
        Me.Label_MessageFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_MessageFontSize
        '
        Me.ComboBox_MessageFontSize.Location = New System.Drawing.Point(960, 190)
        Me.ComboBox_MessageFontSize.Name = "ComboBox_MessageFontSize"
        Me.ComboBox_MessageFontSize.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_MessageFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MessageFontSize.TabIndex = 49
        Me.ComboBox_MessageFontSize.Tag = "OPERATION/MESSAGE_FONTSIZE"
        '
        'Label_CapaFont
        '
        Me.Label_CapaFont.Location = New System.Drawing.Point(810, 220)
        Me.Label_CapaFont.Name = "Label_CapaFont"
        Me.Label_CapaFont.Size = New System.Drawing.Size(150, 24)
        Me.Label_CapaFont.TabIndex = 50
        Me.Label_CapaFont.Tag = "L555"
        Me.Label_CapaFont.Text = "在室人数の文字サイズ"
        Me.Label_CapaFont.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_CapaFont
        '
        Me.ComboBox_CapaFont.Location = New System.Drawing.Point(960, 220)
        Me.ComboBox_CapaFont.Name = "ComboBox_CapaFont"
        Me.ComboBox_CapaFont.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_CapaFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CapaFont.TabIndex = 51
        Me.ComboBox_CapaFont.Tag = "OPERATION/CAPA_FONT"
        '
        'Label_EntersSound
        '
        Me.Label_EntersSound.Location = New System.Drawing.Point(810, 250)
        Me.Label_EntersSound.Name = "Label_EntersSound"
        Me.Label_EntersSound.Size = New System.Drawing.Size(150, 24)
        Me.Label_EntersSound.TabIndex = 52
        Me.Label_EntersSound.Tag = "L556"
        Me.Label_EntersSound.Text = "入室の効果音"
        Me.Label_EntersSound.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_EntersSound
        '
        Me.TextBox_EntersSound.Location = New System.Drawing.Point(960, 250)
        Me.TextBox_EntersSound.Name = "TextBox_EntersSound"
        Me.TextBox_EntersSound.Size = New System.Drawing.Size(150, 24)
        Me.TextBox_EntersSound.TabIndex = 53
        Me.TextBox_EntersSound.Tag = "OPERATION/ENTERS_SOUND"
        '
        'Button_EntersSound
        '
        Me.Button_EntersSound.Location = New System.Drawing.Point(1115, 249)
        Me.Button_EntersSound.Name = "Button_EntersSound"
        Me.Button_EntersSound.Size = New System.Drawing.Size(60, 26)
        Me.Button_EntersSound.TabIndex = 54
        Me.Button_EntersSound.Tag = "L530"
        Me.Button_EntersSound.Text = "参照"
        Me.Button_EntersSound.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_EntersSound.UseVisualStyleBackColor = False
        '
        'Label_ExitSound
        '
        Me.Label_ExitSound.Location = New System.Drawing.Point(810, 280)
        Me.Label_ExitSound.Name = "Label_ExitSound"
        Me.Label_ExitSound.Size = New System.Drawing.Size(150, 24)
        Me.Label_ExitSound.TabIndex = 55
        Me.Label_ExitSound.Tag = "L557"
        Me.Label_ExitSound.Text = "退室の効果音"
        Me.Label_ExitSound.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ExitSound
        '
        Me.TextBox_ExitSound.Location = New System.Drawing.Point(960, 280)
        Me.TextBox_ExitSound.Name = "TextBox_ExitSound"
        Me.TextBox_ExitSound.Size = New System.Drawing.Size(150, 24)
        Me.TextBox_ExitSound.TabIndex = 56
        Me.TextBox_ExitSound.Tag = "OPERATION/EXIT_SOUND"
        '
        'Button_ExitSound
        '
        Me.Button_ExitSound.Location = New System.Drawing.Point(1115, 279)
        Me.Button_ExitSound.Name = "Button_ExitSound"
        Me.Button_ExitSound.Size = New System.Drawing.Size(60, 26)
        Me.Button_ExitSound.TabIndex = 57
        Me.Button_ExitSound.Tag = "L530"
        Me.Button_ExitSound.Text = "参照"
        Me.Button_ExitSound.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_ExitSound.UseVisualStyleBackColor = False
        '
        'Label_T_TARGET
        '
        Me.Label_T_TARGET.Location = New System.Drawing.Point(15, 395)
        Me.Label_T_TARGET.Name = "Label_T_TARGET"
        Me.Label_T_TARGET.Size = New System.Drawing.Size(300, 22)
        Me.Label_T_TARGET.TabIndex = 58
        Me.Label_T_TARGET.Tag = "L558"
        Me.Label_T_TARGET.Text = "対象"
        Me.Label_T_TARGET.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_T_TARGET
        '
        Me.Grid_T_TARGET.Location = New System.Drawing.Point(15, 417)
        Me.Grid_T_TARGET.Name = "Grid_T_TARGET"
        Me.Grid_T_TARGET.Size = New System.Drawing.Size(700, 250)
        Me.Grid_T_TARGET.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_T_TARGET.TabIndex = 59
        Me.Grid_T_TARGET.Tag = "T_TARGET=Target_Code,Target_Name,Font_NM,Font_SIZE,Font_Color,Font_Bold:B,Font_Italic:B,BG_Color,Memo1:B,Memo2:B,Memo3:B,Memo4:B,Memo5:B"
        '
        'Label_T_PLACE
        '
        Me.Label_T_PLACE.Location = New System.Drawing.Point(730, 395)
        Me.Label_T_PLACE.Name = "Label_T_PLACE"
        Me.Label_T_PLACE.Size = New System.Drawing.Size(300, 22)
        Me.Label_T_PLACE.TabIndex = 60
        Me.Label_T_PLACE.Tag = "L559"
        Me.Label_T_PLACE.Text = "場所"
        Me.Label_T_PLACE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_T_PLACE
        '
        Me.Grid_T_PLACE.Location = New System.Drawing.Point(730, 417)
        Me.Grid_T_PLACE.Name = "Grid_T_PLACE"
        Me.Grid_T_PLACE.Size = New System.Drawing.Size(445, 250)
        Me.Grid_T_PLACE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_T_PLACE.TabIndex = 61
        Me.Grid_T_PLACE.Tag = "T_PLACE=Place_Code,Place_Name"
        '
        'Label_T_GENERATION
        '
        Me.Label_T_GENERATION.Location = New System.Drawing.Point(15, 10)
        Me.Label_T_GENERATION.Name = "Label_T_GENERATION"
        Me.Label_T_GENERATION.Size = New System.Drawing.Size(300, 22)
        Me.Label_T_GENERATION.TabIndex = 0
        Me.Label_T_GENERATION.Tag = "L561"
        Me.Label_T_GENERATION.Text = "世代"
        Me.Label_T_GENERATION.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_T_GENERATION
        '
        Me.Grid_T_GENERATION.Location = New System.Drawing.Point(15, 32)
        Me.Grid_T_GENERATION.Name = "Grid_T_GENERATION"
        Me.Grid_T_GENERATION.Size = New System.Drawing.Size(1160, 130)
        Me.Grid_T_GENERATION.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_T_GENERATION.TabIndex = 1
        Me.Grid_T_GENERATION.Tag = "T_GENERATION=Generation_Code,Generation_Name,Master_Division,Start_Date:D,End_Date:D"
        '
        'Label_T_GROUP
        '
        Me.Label_T_GROUP.Location = New System.Drawing.Point(15, 170)
        Me.Label_T_GROUP.Name = "Label_T_GROUP"
        Me.Label_T_GROUP.Size = New System.Drawing.Size(300, 22)
        Me.Label_T_GROUP.TabIndex = 2
        Me.Label_T_GROUP.Tag = "L562"
        Me.Label_T_GROUP.Text = "グループ (メールのひな形)"
        Me.Label_T_GROUP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_T_GROUP
        '
        Me.Grid_T_GROUP.Location = New System.Drawing.Point(15, 192)
        Me.Grid_T_GROUP.Name = "Grid_T_GROUP"
        Me.Grid_T_GROUP.Size = New System.Drawing.Size(1160, 200)
        Me.Grid_T_GROUP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_T_GROUP.TabIndex = 3
        Me.Grid_T_GROUP.Tag = "T_GROUP=Group_ID,Group_Name,Mail_Subject,Mail_Body,Mail_Subject_NotEnt,Mail_Body_NotEnt"
        '
        'Label_T_CALENDAR
        '
        Me.Label_T_CALENDAR.Location = New System.Drawing.Point(15, 400)
        Me.Label_T_CALENDAR.Name = "Label_T_CALENDAR"
        Me.Label_T_CALENDAR.Size = New System.Drawing.Size(300, 22)
        Me.Label_T_CALENDAR.TabIndex = 4
        Me.Label_T_CALENDAR.Tag = "L563"
        Me.Label_T_CALENDAR.Text = "未入室メールのカレンダー"
        Me.Label_T_CALENDAR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_T_CALENDAR
        '
        Me.Grid_T_CALENDAR.Location = New System.Drawing.Point(15, 422)
        Me.Grid_T_CALENDAR.Name = "Grid_T_CALENDAR"
        Me.Grid_T_CALENDAR.Size = New System.Drawing.Size(1160, 250)
        Me.Grid_T_CALENDAR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_T_CALENDAR.TabIndex = 5
        Me.Grid_T_CALENDAR.Tag = "T_CALENDAR=Generation_Code,Group_ID,ymd:D,send_flg:T,hhmm,Result_flg:T"
        '
        'Label_T_MEMBER
        '
        Me.Label_T_MEMBER.Location = New System.Drawing.Point(15, 10)
        Me.Label_T_MEMBER.Name = "Label_T_MEMBER"
        Me.Label_T_MEMBER.Size = New System.Drawing.Size(300, 22)
        Me.Label_T_MEMBER.TabIndex = 0
        Me.Label_T_MEMBER.Tag = "L564"
        Me.Label_T_MEMBER.Text = "メンバー"
        Me.Label_T_MEMBER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_T_MEMBER
        '
        Me.Grid_T_MEMBER.Location = New System.Drawing.Point(15, 32)
        Me.Grid_T_MEMBER.Name = "Grid_T_MEMBER"
        Me.Grid_T_MEMBER.Size = New System.Drawing.Size(1160, 280)
        Me.Grid_T_MEMBER.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_T_MEMBER.TabIndex = 1
        Me.Grid_T_MEMBER.Tag = "T_MEMBER=Generation_Code,Personal_ID,name,Mail_Address,Birthday:D,Sex,Adress,Telphone1,Telphone2,Company,Post,Section,Charge,Mail_Trans_Division:B,Title,Title_Position:B,Total_Stamp:0,Memo1,Memo2,Memo3,Memo4,Memo5,limit_time:N,ruiseki_time:0,chouka_time:0"
        '
        'Label_T_AFFILIATION
        '
        Me.Label_T_AFFILIATION.Location = New System.Drawing.Point(15, 320)
        Me.Label_T_AFFILIATION.Name = "Label_T_AFFILIATION"
        Me.Label_T_AFFILIATION.Size = New System.Drawing.Size(300, 22)
        Me.Label_T_AFFILIATION.TabIndex = 2
        Me.Label_T_AFFILIATION.Tag = "L565"
        Me.Label_T_AFFILIATION.Text = "所属"
        Me.Label_T_AFFILIATION.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_T_AFFILIATION
        '
        Me.Grid_T_AFFILIATION.Location = New System.Drawing.Point(15, 342)
        Me.Grid_T_AFFILIATION.Name = "Grid_T_AFFILIATION"
        Me.Grid_T_AFFILIATION.Size = New System.Drawing.Size(570, 330)
        Me.Grid_T_AFFILIATION.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_T_AFFILIATION.TabIndex = 3
        Me.Grid_T_AFFILIATION.Tag = "T_AFFILIATION=Group_ID,Generation_Code,Personal_ID,Default_Dvn:B"
        '
        'Label_T_MESSAGE
        '
        Me.Label_T_MESSAGE.Location = New System.Drawing.Point(600, 320)
        Me.Label_T_MESSAGE.Name = "Label_T_MESSAGE"
        Me.Label_T_MESSAGE.Size = New System.Drawing.Size(300, 22)
        Me.Label_T_MESSAGE.TabIndex = 4
        Me.Label_T_MESSAGE.Tag = "L566"
        Me.Label_T_MESSAGE.Text = "個人宛メッセージ"
        Me.Label_T_MESSAGE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_T_MESSAGE
        '
        Me.Grid_T_MESSAGE.Location = New System.Drawing.Point(600, 342)
        Me.Grid_T_MESSAGE.Name = "Grid_T_MESSAGE"
        Me.Grid_T_MESSAGE.Size = New System.Drawing.Size(575, 330)
        Me.Grid_T_MESSAGE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_T_MESSAGE.TabIndex = 5
        Me.Grid_T_MESSAGE.Tag = "T_MESSAGE=Generation_Code,Personal_ID,Message,FontSize:N,Regist_Date:D,Read_Date:D"
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(980, 715)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(100, 30)
        Me.Button_Save.TabIndex = 1
        Me.Button_Save.Tag = "L540"
        Me.Button_Save.Text = "保存"
        Me.Button_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Save.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Save.UseVisualStyleBackColor = False
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(1090, 715)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(100, 30)
        Me.Button_Close.TabIndex = 2
        Me.Button_Close.Tag = "L549"
        Me.Button_Close.Text = "閉じる"
        Me.Button_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Close.BackColor = System.Drawing.Color.SkyBlue
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'F_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1216, 752)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "F_Config"
        Me.Text = "設定"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.NumericUpDown_SmtpPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_MaxCapa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_MaxCapaCloseSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_StampTimeSpan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_StampInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_T_TARGET, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_T_PLACE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_T_GENERATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_T_GROUP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_T_CALENDAR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_T_MEMBER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_T_AFFILIATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_T_MESSAGE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Basic.ResumeLayout(False)
        Me.TabPage_Basic.PerformLayout()
        Me.TabPage_Operation.ResumeLayout(False)
        Me.TabPage_Operation.PerformLayout()
        Me.TabPage_Gen.ResumeLayout(False)
        Me.TabPage_Gen.PerformLayout()
        Me.TabPage_Member.ResumeLayout(False)
        Me.TabPage_Member.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage_Basic As TabPage
    Friend WithEvents TabPage_Operation As TabPage
    Friend WithEvents TabPage_Gen As TabPage
    Friend WithEvents TabPage_Member As TabPage
    Friend WithEvents Label_Password As Label
    Friend WithEvents TextBox_Password As TextBox
    Friend WithEvents Label_HomePath As Label
    Friend WithEvents TextBox_HomePath As TextBox
    Friend WithEvents Button_HomePath As Button
    Friend WithEvents Label_Client As Label
    Friend WithEvents TextBox_Client As TextBox
    Friend WithEvents Label_License As Label
    Friend WithEvents TextBox_License As TextBox
    Friend WithEvents Label_Trial As Label
    Friend WithEvents Label_SmtpServer As Label
    Friend WithEvents TextBox_SmtpServer As TextBox
    Friend WithEvents Label_SmtpPort As Label
    Friend WithEvents NumericUpDown_SmtpPort As NumericUpDown
    Friend WithEvents Label_MailAddress As Label
    Friend WithEvents TextBox_MailAddress As TextBox
    Friend WithEvents CheckBox_Auth As CheckBox
    Friend WithEvents Label_AuthUser As Label
    Friend WithEvents TextBox_AuthUser As TextBox
    Friend WithEvents Label_AuthPassword As Label
    Friend WithEvents TextBox_AuthPassword As TextBox
    Friend WithEvents CheckBox_Ssl As CheckBox
    Friend WithEvents Label_NotEntClient As Label
    Friend WithEvents TextBox_NotEntClient As TextBox
    Friend WithEvents CheckBox_NotEntSend As CheckBox
    Friend WithEvents CheckBox_NonMaster As CheckBox
    Friend WithEvents CheckBox_InitialFunction As CheckBox
    Friend WithEvents CheckBox_EntersMailTrans As CheckBox
    Friend WithEvents CheckBox_BirthdayMessageTrans As CheckBox
    Friend WithEvents CheckBox_DisEntersMode As CheckBox
    Friend WithEvents CheckBox_DisEntersModeButton As CheckBox
    Friend WithEvents CheckBox_MaxCapaRefused As CheckBox
    Friend WithEvents CheckBox_MaxCapaWindow As CheckBox
    Friend WithEvents CheckBox_TargetUse As CheckBox
    Friend WithEvents CheckBox_TargetMethod As CheckBox
    Friend WithEvents CheckBox_LimitCheck As CheckBox
    Friend WithEvents Label_EntersMessage As Label
    Friend WithEvents TextBox_EntersMessage As TextBox
    Friend WithEvents Label_ExitMessage As Label
    Friend WithEvents TextBox_ExitMessage As TextBox
    Friend WithEvents Label_BirthdayMessage As Label
    Friend WithEvents TextBox_BirthdayMessage As TextBox
    Friend WithEvents Label_DisEntersMessage As Label
    Friend WithEvents TextBox_DisEntersMessage As TextBox
    Friend WithEvents Label_DisExitMessage As Label
    Friend WithEvents TextBox_DisExitMessage As TextBox
    Friend WithEvents Label_MaxCapaMessage As Label
    Friend WithEvents TextBox_MaxCapaMessage As TextBox
    Friend WithEvents Label_Message As Label
    Friend WithEvents TextBox_Message As TextBox
    Friend WithEvents Label_MaxCapa As Label
    Friend WithEvents NumericUpDown_MaxCapa As NumericUpDown
    Friend WithEvents Label_MaxCapaCloseSec As Label
    Friend WithEvents NumericUpDown_MaxCapaCloseSec As NumericUpDown
    Friend WithEvents Label_StampTimeSpan As Label
    Friend WithEvents NumericUpDown_StampTimeSpan As NumericUpDown
    Friend WithEvents Label_StampInterval As Label
    Friend WithEvents NumericUpDown_StampInterval As NumericUpDown
    Friend WithEvents Label_EntersBGColor As Label
    Friend WithEvents TextBox_EntersBGColor As TextBox
    Friend WithEvents Button_EntersBGColor As Button
    Friend WithEvents Label_ExitBGColor As Label
    Friend WithEvents TextBox_ExitBGColor As TextBox
    Friend WithEvents Button_ExitBGColor As Button
    Friend WithEvents Label_DisBGColor As Label
    Friend WithEvents TextBox_DisBGColor As TextBox
    Friend WithEvents Button_DisBGColor As Button
    Friend WithEvents Label_EntersFontSize As Label
    Friend WithEvents ComboBox_EntersFontSize As ComboBox
    Friend WithEvents Label_ExitFontSize As Label
    Friend WithEvents ComboBox_ExitFontSize As ComboBox
    Friend WithEvents Label_DisFontSize As Label
    Friend WithEvents ComboBox_DisFontSize As ComboBox
    Friend WithEvents Label_MessageFontSize As Label
    Friend WithEvents ComboBox_MessageFontSize As ComboBox
    Friend WithEvents Label_CapaFont As Label
    Friend WithEvents ComboBox_CapaFont As ComboBox
    Friend WithEvents Label_EntersSound As Label
    Friend WithEvents TextBox_EntersSound As TextBox
    Friend WithEvents Button_EntersSound As Button
    Friend WithEvents Label_ExitSound As Label
    Friend WithEvents TextBox_ExitSound As TextBox
    Friend WithEvents Button_ExitSound As Button
    Friend WithEvents Label_T_TARGET As Label
    Friend WithEvents Grid_T_TARGET As DataGridView
    Friend WithEvents Label_T_PLACE As Label
    Friend WithEvents Grid_T_PLACE As DataGridView
    Friend WithEvents Label_T_GENERATION As Label
    Friend WithEvents Grid_T_GENERATION As DataGridView
    Friend WithEvents Label_T_GROUP As Label
    Friend WithEvents Grid_T_GROUP As DataGridView
    Friend WithEvents Label_T_CALENDAR As Label
    Friend WithEvents Grid_T_CALENDAR As DataGridView
    Friend WithEvents Label_T_MEMBER As Label
    Friend WithEvents Grid_T_MEMBER As DataGridView
    Friend WithEvents Label_T_AFFILIATION As Label
    Friend WithEvents Grid_T_AFFILIATION As DataGridView
    Friend WithEvents Label_T_MESSAGE As Label
    Friend WithEvents Grid_T_MESSAGE As DataGridView
    Friend WithEvents Button_Save As Button
    Friend WithEvents Button_Close As Button
End Class
