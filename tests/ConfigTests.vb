''' <summary>F_Config: settings and tables saved, then read back as the program reads them.</summary>
Public Class ConfigTests
    Implements IDisposable

    ''' <summary>
    ''' The form is created with the class but shown only at the end of the constructor, after the
    ''' database, roster, place row and NONMASTER setting are in place.
    ''' </summary>
    Private ReadOnly f As New F_Config

    Public Sub New()
        LoadedDatabase("config")
        AddRoster()
        Exec("insert into T_PLACE values ('P1', '第1ゲート')")
        Settings("OPERATION", "NONMASTER", "True")
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
    End Sub

    <Fact>
    Public Sub SavedSettingAndNewMemberAreReadBack()
        ' One row is subtracted for the grid's empty new-entry row, which leaves the two roster
        ' members.
        Assert.Equal(2, f.Grid_T_MEMBER.Rows.Count - 1)
        f.TextBox_SmtpServer.Text = "mail.example.com"
        f.NumericUpDown_SmtpPort.Value = 2525
        f.TextBox_EntersMessage.Text = "{NAME}さん ようこそ"
        ' The colour is saved as "R,G,B" text, as the reloaded G_Enters_BGColor shows.
        f.TextBox_EntersBGColor.BackColor = Color.FromArgb(10, 20, 30)
        Dim m As Integer = f.Grid_T_MEMBER.Rows.Add()
        f.Grid_T_MEMBER.Rows(m).Cells("Generation_Code").Value = "G1"
        f.Grid_T_MEMBER.Rows(m).Cells("Personal_ID").Value = "M009"
        f.Grid_T_MEMBER.Rows(m).Cells("name").Value = "中村 三郎"
        f.Grid_T_MEMBER.Rows(m).Cells("Birthday").Value = "1985/05/20"
        Dim a As Integer = f.Grid_T_AFFILIATION.Rows.Add()
        f.Grid_T_AFFILIATION.Rows(a).Cells("Group_ID").Value = "GR1"
        f.Grid_T_AFFILIATION.Rows(a).Cells("Generation_Code").Value = "G1"
        f.Grid_T_AFFILIATION.Rows(a).Cells("Personal_ID").Value = "M009"
        f.Grid_T_AFFILIATION.Rows(a).Cells("Default_Dvn").Value = True
        ' Save must report True. Reload then refills the globals and Roster from the database, so
        ' the checks below test what was stored, not what the form holds.
        Assert.True(f.Save())
        Reload()
        Assert.Equal("mail.example.com", G_SmtpSrv)
        Assert.Equal("2525", G_SmtpPort)
        Assert.Equal("{NAME}さん ようこそ", G_Enters_Message)
        Assert.Equal("10,20,30", G_Enters_BGColor)
        Dim saved As Struct_Member = Roster.Member("M009")
        Assert.Equal("中村 三郎", saved.name)
        Assert.Equal(New Date(1985, 5, 20), saved.Birthday)
        ' The grid left stamps and mail division empty, so the new member is stored with 0 stamps
        ' and "False".
        Assert.Equal(0, saved.Total_Stamp)
        Assert.Equal("False", saved.Mail_Trans_Division)
        ' SearchMember finds the new member at 3, with the two roster members ahead of it.
        Assert.Equal(3, SearchMember("G1", "M009"))
    End Sub

    <Fact>
    Public Sub CheckBoxLeftOffIsStoredFalseAndLoads()
        ' The constructor's NONMASTER "True" shows as a checked box.
        Assert.True(f.CheckBox_NonMaster.Checked)
        f.CheckBox_NonMaster.Checked = False
        Assert.True(f.Save())
        ' Unchecked boxes are stored in different cases per key: NONMASTER and MAIL AUTH as
        ' "False", LIMIT_CHECK as "FALSE". Any reader of these keys has to compare accordingly.
        Assert.Equal("False", Scalar("value1 as v from t_config where key1 = 'OPERATION' and key2 = 'NONMASTER'"))
        Assert.Equal("FALSE", Scalar("value1 as v from t_config where key1 = 'OPERATION' and key2 = 'LIMIT_CHECK'"))
        Assert.Equal("False", Scalar("value1 as v from t_config where key1 = 'MAIL' and key2 = 'AUTH'"))
        Reload()
        Assert.False(G_NonMaster)
        ' A font size never set still reloads as "24".
        Assert.Equal("24", G_Enters_FontSize)
    End Sub

    <Fact>
    Public Sub DeletedGridRowIsGoneFromItsTable()
        Assert.Equal("P1", f.Grid_T_PLACE.Rows(0).Cells(0).Value)
        ' Removing the only place row and saving deletes it from T_PLACE. The counts below show
        ' that T_MEMBER (2 rows) and T_TARGET (40 rows) stay as they were.
        f.Grid_T_PLACE.Rows.RemoveAt(0)
        Assert.True(f.Save())
        Assert.Equal(0, Count("select count(*) from T_PLACE"))
        Assert.Equal(2, Count("select count(*) from T_MEMBER"))
        Assert.Equal(40, Count("select count(*) from T_TARGET"))
    End Sub
End Class
