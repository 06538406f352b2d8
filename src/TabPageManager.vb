''' <summary>
''' Hides and shows pages of a TabControl. It records every page the control held at construction,
''' together with a visibility flag, and rebuilds the control's page collection from that record
''' whenever a flag changes.
''' </summary>
Public Class TabPageManager
    Private Class TabPageInfo
        Public TabPage As TabPage
        Public Visible As Boolean
        Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
            Me.TabPage = page
            Me.Visible = v
        End Sub
    End Class
    Private _tabPageInfos As TabPageInfo() = Nothing
    Private _tabControl As TabControl = Nothing
    Public Sub New(ByVal crl As TabControl)
        _tabControl = crl

        ReDim _tabPageInfos(_tabControl.TabPages.Count - 1)
        For i As Integer = 0 To _tabControl.TabPages.Count - 1
            _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
        Next
    End Sub

    Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
        ' An unchanged flag returns early, so the pages are rebuilt only on a real change.
        If _tabPageInfos(index).Visible = v Then Return
        _tabPageInfos(index).Visible = v

        _tabControl.SuspendLayout()
        ' Clearing and re-adding keeps the construction order. For example, hiding index 1 of A,
        ' B, C leaves A, C, and showing it again restores A, B, C. The index always counts from
        ' construction order.
        _tabControl.TabPages.Clear()
        For i As Integer = 0 To _tabPageInfos.Length - 1
            If _tabPageInfos(i).Visible Then
                _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
            End If
        Next
        _tabControl.ResumeLayout()
    End Sub
End Class
