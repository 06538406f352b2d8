''' <summary>
''' Holds the program's shared state: database connection constants, value-type record structures
''' for members, targets, groups, generations, affiliations, places and scheduled sends, and many
''' public variables for run-time settings. A Module's members are shared, so every routine reads
''' and writes the same copies, and a value set in one place is seen everywhere afterwards. The
''' dynamic arrays start as Nothing and must be sized before use. The fixed text arrays are declared
''' by upper bound, so G_MessageArry(50) holds 51 slots, 0 through 50, each starting as Nothing.
''' </summary>
Module Define

    'DataBase
    Public Const G_Dsn As String = "Briladex" 'name
    Public Const G_Dbn As String = ""   'name
    Public Const G_Uid As String = "briladex" 'Uid
    Public Const G_Pas As String = "YOUR_DB_PASSWORD" 'Password
    'TimeSpan
    Public Const G_Tot As Integer = -1
    ''' <summary>
    ''' Unlike the constants above, this is a variable, so the connection text is assigned at run
    ''' time and stays Nothing until then.
    ''' </summary>
    Public G_cst As String 'Connect String

    'Member structure
    Public Structure Struct_Member
        ''' <summary>
        ''' As a Structure, each element is a value: reading G_MemberArray(i) into a local copies
        ''' every field, and changes to that copy do not reach the array unless written back.
        ''' </summary>
        Dim Generation_Code As String 'generation For master table
        Dim Personal_ID As String 'person instructions for master table
        Dim name As String '氏名
        Dim Mail_Address As String '電子メールアドレス
        ''' <summary>
        ''' The only DateTime field here; an unset member keeps DateTime.MinValue rather than
        ''' Nothing.
        ''' </summary>
        Dim Birthday As DateTime '生年月日
        Dim Sex As String '性別
        Dim Adress As String '住所
        Dim Telphone1 As String '電話番号1
        Dim Telphone2 As String '電話番号2
        Dim Company As String '会社名組織名など
        Dim Post As String '部課
        Dim Section As String '係
        Dim Charge As String '担当業務
        Dim Mail_Trans_Division As String '自動送信区分
        Dim Title As String '肩書
        Dim Title_Position As String '肩書き位置
        Dim Total_Stamp As Integer '登録日数

        Dim Memo1 As String
        Dim Memo2 As String
        Dim Memo3 As String
        Dim Memo4 As String
        Dim Memo5 As String

        Dim DefaultGroup As String
    End Structure

    'Target structure
    Public Structure Struct_Target
        Dim Target_Code As String 'target code
        Dim Target_Name As String 'Target_NAme
        ''' <summary>
        ''' Font and colour settings are Strings, so sizes, colours and the bold and italic values
        ''' must be converted by whatever code applies them.
        ''' </summary>
        Dim Font_NM As String
        Dim Font_SIZE As String
        Dim Font_Color As String
        Dim Font_Bold As String
        Dim Font_Italic As String
        Dim BG_Color As String '対象毎背景色
        Dim Memo1 As String
        Dim Memo2 As String
        Dim Memo3 As String
        Dim Memo4 As String
        Dim Memo5 As String
    End Structure

    'Group structure
    Public Structure Struct_Group
        Dim Group_Code As String
        Dim Group_Name As String
        ''' <summary>
        ''' Each group keeps two subject and body pairs: this one and a second pair for the
        ''' not-entered case below.
        ''' </summary>
        Dim Mail_Subject As String
        Dim Mail_Body As String
        'Not Enter
        Dim Mail_Subject_NotEnt As String
        Dim Mail_Body_NotEnt As String
    End Structure

    'Generation structure
    Public Structure Struct_Gen
        Dim Generation_Code As String
        Dim Generation_Name As String
        Dim Master_Division As String
        ''' <summary>
        ''' Start and end dates are Strings, unlike Struct_Member.Birthday, so comparing them
        ''' directly is a text comparison, not a date comparison.
        ''' </summary>
        Dim Start_Date As String
        Dim End_Date As String
    End Structure

    'Affiliation structure
    Public Structure Struct_Affiliation
        ''' <summary>
        ''' Carries the same code fields as Struct_Group, Struct_Gen and Struct_Member, so a record
        ''' can be matched to those entries by comparing them.
        ''' </summary>
        Dim Group_Code As String
        Dim Generation_Code As String
        Dim Personal_ID As String
        Dim Group_Key As String
        Dim Default_Dvn As String
    End Structure

    'TenRuPan Place structure
    Public Structure Struct_Place
        Dim Place_Code As String
        Dim Place_Name As String
    End Structure

    ''' <summary>
    ''' For a new element, Send_Flg starts False and the string fields start as Nothing.
    ''' </summary>
    Public Structure Struct_MonEnt
        Dim Generation_Code As String
        Dim Group_Id As String
        Dim hhmm As String
        Dim Send_Flg As Boolean
    End Structure

    'Initial file
    Public G_LicenseNo As String
    ''' <summary>
    ''' A constant rather than a setting, so changing the target limit means a rebuild.
    ''' </summary>
    Public Const G_MAXTargetNum As Integer = 40
    'Timespan file
    Public G_Retention As String 
    Public G_Client As String 
    Public G_SmtpSrv As String 
    ''' <summary>
    ''' Ports, like most sizes and intervals in this block, are Strings and need conversion before
    ''' numeric use.
    ''' </summary>
    Public G_SmtpPort As String 
    Public G_PopSrv As String 
    Public G_PopPort As String 
    Public G_PopUser As String 
    Public G_PopPassword As String 
    Public G_MailAddr As String 
    Public G_PopBeforeSMTP As Boolean 
    Public G_SMTPauth As Boolean 
    Public G_CRSM_MD5 As Boolean 
    Public G_AuthUser As String 
    Public G_AuthPassword As String
    Public G_MailSSL As String
    Public G_NonMaster As Boolean
    Public G_Enters_Sound As String
    Public G_Exit_Sound As String
    Public G_Enters_Message As String
    Public G_Exit_Message As String
    Public G_Enters_BGColor As String
    Public G_Exit_BGColor As String
    Public G_Enters_FontSize As String
    Public G_Exit_FontSize As String
    Public G_Birthday_Message_Trans As Boolean
    Public G_Birthday_Message As String
    Public G_Dis_Enters_Mode As Boolean
    Public G_Dis_Enters_Mode_Button As Boolean
    Public G_Dis_Enters_Mode_Code As Boolean
    Public G_Dis_Enters_Message As String
    Public G_Dis_Exit_Message As String
    Public G_Max_Capa As String
    Public G_Max_Capa_Refused As Boolean
    Public G_Max_Capa_Message As String
    Public G_Max_Capa_Window As Boolean
    Public G_Max_Capa_Close_Sec As String
    Public G_Dis_BGColor As String
    Public G_Dis_FontSize As String
    Public G_Default_Gen As Boolean
    Public G_TrialDayCount As Integer
    Public G_License As Boolean
    Public G_FirstDate As String
    Public G_Password As String
    Public G_Initial_Function As Boolean
    Public G_Regist_Method As Boolean
    Public G_Enters_Mail_Trans As Boolean
    Public G_CheckDigit As Boolean
    Public G_Stamp_TimeSpan As String
    Public G_Stamp_Interval As String
    Public G_History As String
    Public G_TimeSpan As String
    Public G_Regist_Interval As String
    Public G_Message_FontSize As String
    Public G_Message As String
    Public G_Capa_FontSize As String
    Public G_Target_Method As Boolean
    Public G_Target_Use As Boolean
    Public G_PersonalMessage As String
    ''' <summary>
    ''' One of the few sizes kept as Integer; the other font sizes here are String.
    ''' </summary>
    Public G_PersonalMessageFontSize As Integer
    Public G_PersonalMessageName As String
    Public G_PersonalRegDate As String
    Public G_PersonalMessageID As String
    Public G_PersonalMessageGen As String
    Public G_WorkTarget As String
    Public G_DisRecord As String
    Public G_HomePath As String
    Public G_CmdHost As String
    Public G_Clear_Interval As String
    Public G_MacAddr As String
    Public G_NotEntSendClient As String
    Public G_NotEntSendTime As String
    Public G_NotEntSend As Boolean
    Public G_Limit_Check As String
    Public G_Limit_Mode As Integer '0:なし 1:入室時 (上限に到達) 2:退室時 (上限を超過)
    Public G_Client_Mode As Boolean
    Public G_LoginPass_Mode As Boolean
    Public G_CmdLogin As String
    'TenRuPan
    Public G_Target_Cancel As Boolean
    Public G_Place As String
    Public G_WorkPlace As String 'PlaceCode
    Public G_Targetcode As String
    Public G_TargetMemo1 As String
    Public G_TargetMemo2 As String
    Public G_TargetMemo3 As String
    Public G_TargetMemo4 As String
    Public G_TargetMemo5 As String
    Public G_TargetMemo1_Flg As String
    Public G_TargetMemo2_Flg As String
    Public G_TargetMemo3_Flg As String
    Public G_TargetMemo4_Flg As String
    Public G_TargetMemo5_Flg As String
    Public G_DoujiMailSubject As String
    Public G_DoujiMailBody As String
    Public G_DoujiMail As Boolean
    Public wTodayNonEnt() As Struct_MonEnt
    Public TodayNonEnt As Boolean
    Public G_Menu_Setting As String

    'System table
    Public G_MemberArray() As Struct_Member  'member structure
    Public G_TargetArray() As Struct_Target  'target array structure
    Public G_GroupArray() As Struct_Group  'group array structure
    Public G_GenArray() As Struct_Gen  'generation structure
    Public G_AffiliationArray() As Struct_Affiliation ' affiliattion structure
    Public G_PlaceArray() As Struct_Place  'settin palce structure

    'ini file
    Public Const G_DefaultKey As String = "YOUR_DEFAULT_KEY"
    Public Const G_DefaultDayCount As Integer = 30

    'G_MessageArry
    Public G_MessageArry(50) As String

    'G_SystemArry
    Public G_SystemArry(10) As String

    'G_TitleArry
    Public G_TitleArry(30) As String

    'G_LabelArry
    Public G_LabelArry(1000) As String

    ''' <summary>
    ''' Fixed at compile time like the other Const values, so changing the help location requires a
    ''' rebuild.
    ''' </summary>
    Public Const G_HelpURL As String = "http://www.vendor.example/SafetyManager6/help/help600.pdf"
    Public Const G_RegistURL As String = "http://www.vendor.example/regist.html"

End Module
