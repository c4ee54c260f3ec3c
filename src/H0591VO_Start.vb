''' <summary>
''' Fills the shared gudt項目Data table from the definition file named in args(0), then deletes old OK
''' files only if Check小計値引指定 accepts the loaded definitions.
''' </summary>
Module ModH0591VO_Start
    '起動処理
    Public Sub Main(ByVal args() As String)
        ' args(0) is the column-definition file: one entry a line, index,strDummy,strName,intFlag.
        Dim strLine As String
        Dim strItem() As String
        For Each strLine In System.IO.File.ReadAllLines(args(0))
            strItem = Split(strLine, ",")
            ' A repeated index overwrites the earlier line's entry.
            With gudt項目Data(CInt(strItem(0)))
                .strDummy = strItem(1)
                .strName = strItem(2)
                .intFlag = CInt(strItem(3))
            End With
        Next
        '定義確認の後、ＯＫファイル削除
        If Check小計値引指定() Then
            SubOK_FIle_Delete()
        End If
    End Sub
End Module
