Imports System.Reflection

''' <summary>IDs read from a FeliCa card through the reader stand-in.</summary>
Public Class FeliCaTests
    Implements IDisposable

    Private ReadOnly f As New F_Operation
    ''' <summary>
    ''' Each test instance gets its own card file, so parallel tests never read each other's card.
    ''' Poll writes the ID into it, and the constructor names it in FELICA_CARD_FILE before the form
    ''' is shown.
    ''' </summary>
    Private ReadOnly card As String = IO.Path.Combine(Root, "card-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        LoadedDatabase("felica")
        AddRoster()
        AddMember("0123456789ABCDEF", "高橋 次郎", "")
        Reload()
        Environment.SetEnvironmentVariable("FELICA_CARD_FILE", card)
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
    End Sub

    Private Sub Poll(ByVal idm As String)
        IO.File.WriteAllText(card, idm)
        ' The tick handler is private, so it is called through reflection with a null sender
        ' instead of waiting for the timer.
        GetType(F_Operation).GetMethod("Timer_FeliCa_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CardRegistersEntryAndAfterRemovalExit()
        Assert.Equal("", f.Label_FeliCa.Text)
        Poll("0123456789ABCDEF")
        ' The buffer pinned by the first poll must become collectable once the second poll runs,
        ' so each poll has to release the previous pin.
        Dim firstBuffer As WeakReference = PinnedIdmBuffer()
        Poll("0123456789ABCDEF")
        ' Collect, wait for finalizers, then collect again, so objects freed by finalizers are
        ' gone too.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
        Assert.False(firstBuffer.IsAlive)
        ' Two polls of the same card in a row make one open visit, not an entry followed by an
        ' exit.
        Assert.Equal(1, Count("select count(*) from T_RECORD where Personal_ID = '0123456789ABCDEF' and Exit_Date is null"))
        ' An empty poll stands for the card being taken away; presenting it again then closes the
        ' visit.
        Poll("")
        Poll("0123456789ABCDEF")
        Assert.Equal(1, Count("select count(*) from T_RECORD where Personal_ID = '0123456789ABCDEF' and Exit_Date is not null"))
    End Sub

    ' the IDm buffer that the last poll pinned, not kept alive by this reference
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Function PinnedIdmBuffer() As WeakReference
        ' NoInlining keeps the strong reference to the buffer inside this frame, so no local of
        ' the test keeps it alive through the collection.
        Return New WeakReference(FelicaHandle.gchCardIdm.Target)
    End Function

    <Fact>
    Public Sub UnknownCardIsRefused()
        Poll("FEDCBA9876543210")
        Assert.Equal(G_LabelArry(104), f.Label_Result.Text)
        Assert.Equal(0, Count("select count(*) from T_RECORD"))
    End Sub
End Class
