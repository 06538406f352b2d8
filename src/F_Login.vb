''' <summary>
''' Login dialog that checks the typed password for the privileged menu level through
''' Common.SetMenuAuth and records the outcome in Define.G_License. A correct password sets the flag
''' and closes the form, while a wrong one clears it, shows a message and leaves the form open for
''' another try. Logoff switches the menu level back to none. Once the form is disposed, the
''' operation screen is opened as an MDI child when Define.G_Initial_Function is set.
''' </summary>
Public Class F_Login

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        '----------------------------------------------------------------------
        'ログイン実行 [F_Login]
        '----------------------------------------------------------------------

        'ログの書き込み--------------------------------------------------------
        Dim mst As StackTrace = New StackTrace(False)
        ' Frame 0 is this method itself, so these names make the log prefix.
        Dim myClassName As String = mst.GetFrame(0).GetMethod().ReflectedType.FullName()
        Dim myMethodName As String = mst.GetFrame(0).GetMethod().Name
        TraceLog.WriteTraceLog(myClassName & "." & myMethodName & " [F_Login]ログイン ", Nothing)

        If Common.SetMenuAuth(ManagerLevel.e_privilege, TextBoxPassword.Text) = False Then
            Define.G_License = False
            TraceLog.WriteTraceLog(myClassName & "." & myMethodName & " [F_Login]入力されたパスワードは登録されていません ", Nothing)
            MsgBox(Define.G_MessageArry(1))
            Exit Sub
        End If
        Define.G_License = True
        Me.Close()
    End Sub

    Private Sub F_Login_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ''-------------------------------------------------------------
        ''フォームが閉じられた場合に初期設定画面を開く[F_Login]
        ''-------------------------------------------------------------
        Try
            ' This handler runs whichever button closed the form, and any error while opening the
            ' screen is swallowed.
            If Define.G_Initial_Function = True Then
                'オペレーターの場合の初期設定画面表示
                Dim fom As New F_Operation
                'MDI子フォームに設定する
                fom.MdiParent = F_Parent
                'フォームを表示する
                fom.Show()
            End If

        Catch ex As Exception


        End Try
    End Sub

    Private Sub F_Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------
        'フォームにラベルをセット [F_Login]
        '-------------------------------------------------------------
        LabelInfo.Text = Define.G_LabelArry(1)
        LabelPassword.Text = Define.G_LabelArry(2)
        ButtonCancel.Text = Define.G_LabelArry(3)
        ButtonOK.Text = Define.G_LabelArry(4)
        ButtonLogoff.Text = Define.G_LabelArry(5)
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonLogoff_Click(sender As Object, e As EventArgs) Handles ButtonLogoff.Click
        'オペレーターにログオフ
        Common.SetMenuAuth(ManagerLevel.e_NONE, "MANAGER")
        Me.Close()
    End Sub
End Class
