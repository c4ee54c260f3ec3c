' 定義確認・ＯＫファイル削除・起動処理のテスト。モジュールの状態を共有するので一つのクラスで順に実行する。
Public Class H0591VOTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so each test gets its own directory, and Dispose
    ''' deletes it.
    ''' </summary>
    Private ReadOnly mstrDir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The indices that Check flags as the required set; the tests expect clearing any one of them,
    ''' such as 18, to fail the check.
    ''' </summary>
    Private ReadOnly mint必須() As Integer = {2, 3, 5, 9, 10, 11, 18, 23, 26}
    Private mblnShown As Boolean

    Public Sub New()
        IO.Directory.CreateDirectory(mstrDir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' gudt項目Data is module state that every test shares, so clearing it keeps one test's flags
        ' out of the next.
        Array.Clear(gudt項目Data, 0, gudt項目Data.Length)
        IO.Directory.Delete(mstrDir, True)
    End Sub

    '定義確認ダイアログが出たら閉じる
    Private Function RunClosing(ByVal fnc As Func(Of Boolean)) As Boolean
        mblnShown = False
        ' A WinForms Timer ticks only while this thread pumps messages, as a modal dialog's loop
        ' does, so it can close the dialog; when no dialog opens, no tick runs and mblnShown stays
        ' False.
        Using tmr As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler tmr.Tick, Sub()
                                     For Each frm As Form In Application.OpenForms
                                         If frm.Text = "定義確認" Then
                                             mblnShown = True
                                             frm.Close()
                                             Exit For
                                         End If
                                     Next
                                 End Sub
            tmr.Start()
            ' Returning inside Using disposes the timer once fnc finishes.
            Return fnc()
        End Using
    End Function

    '必須項目と追加の項目を指定して確認する
    Private Function Check(ParamArray int追加() As Integer) As Boolean
        ' Clearing first stops flags from the previous case carrying over, so Check(69) sets
        ' exactly the required indices plus 69.
        Array.Clear(gudt項目Data, 0, gudt項目Data.Length)
        For Each intIdx As Integer In mint必須.Concat(int追加)
            gudt項目Data(intIdx).intFlag = 1
        Next
        Return RunClosing(AddressOf Check小計値引指定)
    End Function

    'intDays 日前の日付のＯＫファイルを作る（日付の後に strTail を付ける）
    Private Function MakeOK(ByVal strPrefix As String, ByVal intDays As Integer, Optional ByVal strTail As String = "") As String
        ' Given prefix "OK", 30 days and tail "_2", this builds "OK_" plus the yyyyMMdd date 30
        ' days back, then "_2.csv".
        Dim strFile As String = IO.Path.Combine(mstrDir, strPrefix & "_" & Format(Now.AddDays(-intDays), "yyyyMMdd") & strTail & ".csv")
        IO.File.WriteAllText(strFile, "")
        Return strFile
    End Function

    <Fact>
    Public Sub Check小計値引指定_必須項目が揃えばTrue()
        Assert.True(Check())
        Assert.False(mblnShown)
    End Sub

    <Fact>
    Public Sub Check小計値引指定_規則()
        '必須項目の欠け
        Check()
        ' This leaves the other required flags from Check() set, so exactly one is missing.
        gudt項目Data(18).intFlag = 0
        Assert.False(RunClosing(AddressOf Check小計値引指定))
        Assert.True(mblnShown)
        '69 だけ
        Assert.False(Check(69))
        Assert.True(mblnShown)
        '68 と 37～40
        Assert.False(Check(68, 39))
        Assert.True(mblnShown)
        '68 だけ
        Assert.True(Check(68))
        Assert.False(mblnShown)
    End Sub

    <Fact>
    Public Sub SubOK_FIle_Delete_保存日数より古いファイルだけ削除()
        '末尾に区切り文字の付いたフォルダ、日付の後に文字の付いたファイル
        gudt項目Data(202).strDummy = mstrDir & IO.Path.DirectorySeparatorChar
        gudt項目Data(202).strName = "OK"
        gudt項目Data(202).intFlag = 7
        ' These are 8 and 30 days old, past the 7-day retention; the second has text after its
        ' date.
        Dim strOld() As String = {MakeOK("OK", 8), MakeOK("OK", 30, "_2")}
        ' Kept: exactly 7 days old, today's files and a different prefix.
        Dim strKeep() As String = {MakeOK("OK", 7), MakeOK("OK", 0), MakeOK("NG", 30), MakeOK("OK", 0, "_2")}
        SubOK_FIle_Delete()
        Assert.All(strOld, Sub(strFile) Assert.False(IO.File.Exists(strFile)))
        Assert.All(strKeep, Sub(strFile) Assert.True(IO.File.Exists(strFile)))
    End Sub

    <Fact>
    Public Sub Main_定義を読み古いＯＫファイルを削除()
        Dim strDef As String = IO.Path.Combine(mstrDir, "H0591VO.csv")
        ' Each line reads, for example, "2,,項目2,1": index, empty strDummy, name, flag 1.
        Dim lstLine As List(Of String) = mint必須.Select(Function(intIdx) intIdx & ",,項目" & intIdx & ",1").ToList()
        lstLine.Add("202," & mstrDir & ",OK,7")
        Dim strOld As String = MakeOK("OK", 30)
        Dim strToday As String = MakeOK("OK", 0)
        Dim fncMain As Func(Of Boolean) = Function()
                                              ModH0591VO_Start.Main({strDef})
                                              Return True
                                          End Function
        IO.File.WriteAllLines(strDef, lstLine)
        RunClosing(fncMain)
        Assert.False(mblnShown)
        Assert.False(IO.File.Exists(strOld))
        Assert.True(IO.File.Exists(strToday))
        '必須項目が一つ欠けると削除しない
        Array.Clear(gudt項目Data, 0, gudt項目Data.Length)
        ' Main writes only the listed indices, so without the Array.Clear above, index 2's old
        ' flag would survive this removal.
        lstLine.RemoveAt(0)
        IO.File.WriteAllLines(strDef, lstLine)
        ' Same prefix and age give the same path as strOld, so this recreates the deleted file.
        MakeOK("OK", 30)
        RunClosing(fncMain)
        Assert.True(mblnShown)
        Assert.True(IO.File.Exists(strOld))
        Assert.True(IO.File.Exists(strToday))
    End Sub
End Class
