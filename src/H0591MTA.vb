''' <summary>
''' Holds the process-wide state for a CSV import screen: values named as ini settings, shared
''' master-data helper objects, one Oracle connection, the per-line record layouts, counters, file
''' streams and the column-definition table gudt項目Data. Everything is Public module state, so any
''' form or routine reads and writes it directly with no locking. gudt項目Data must be filled before
''' SubOK_FIle_Delete or Check小計値引指定 is called, because both read their settings only from it. The
''' file also holds the resource and settings accessors for the H0591VO assembly.
''' </summary>
Module ModH0591MTA_Main
    Public gobjReadFD As OpenFileDialog
    Public gobjWriteFD As SaveFileDialog
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstrIniプリンター As String
    Public gintIni週開始曜日 As Integer
    Public gintIni下代表示 As Integer
    Public gintIniTotalPage As Integer
    Public gintIni履歴実行 As Integer
    Public gstrAPL_PATH As String
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gintKoteiSiire As Integer
    Public Gint処理区分 As Integer

    ''' <summary>
    ''' gstrVER and gstrPGMID hold the same text, and it matches the assembly name used for the
    ''' resource base name and the settings type further down.
    ''' </summary>
    Public gstrName As String = "NNS_MATE"      'アプリケーション
    Public gstrVER As String = "H0591VO"      'VER
    Public gstrPGMID As String = "H0591VO"

    ''' <summary>
    ''' These helper objects are all created when the module is first touched and then shared by
    ''' every caller. The single OracleConnection is created unopened, so opening and closing it is
    ''' left to the code that uses it.
    ''' </summary>
    Public gobjCommDB As New clsCommDB.mclsCommDB
    Public mcnnMate As New Oracle.DataAccess.Client.OracleConnection
    Public gobjTenpo As New clsTENPO.mclsTENPO          '店舗選択クラス
    Public gobjBumon As New clsBUMON.mclsBUMON          '部門選択クラス
    Public gobjTanto As New clsTANTO.mclsTANTO          '担当者選択クラス
    Public gobjSystm As New clsSYSTM.mclsSYSTM          'システム管理マスター
    Public gobjMaker As New clsMAKER.mclsMAKER          'メーカー
    Public gobjClass As New clsCLASS.mclsCLASS          '分類マスター
    Public gobjHinban As New clsHINBAN.mclsHINBAN      '品番マスター
    Public gobjSname As New clsSNAME.mclsSNAME          '商品名称マスター
    Public gobjSiire As New clsSIIRE.mclsSIIRE          '仕入先マスター
    Public gobjSyohn As New clsSYOHN_VO.mclsSYOHN_VO
    Public gobjTaxMF As New clsTAXMF.mclsTAXMF          '消費税マスター
    Public gobjRegMF As New clsREGMF.mclsREGMF          '登録マスター
    Public gobjKMF As New clsKMF.mclsKMF                '環境マスター
    Public gobjMIXMT As New clsMIXMT.mclsMIXMT          'ＭＩＸマスター
    Public gobjPassWord As New cls共通.mFrmPassWord
    Public gobjJan As New cls共通.mClsＪＡＮ管理
    Public gFrm店舗選択 As New Frm店舗選択.mFrm店舗選択
    Public gobj共通TAX As New cls共通.mclsTAX
    Public gobjURTZ As New clsURTZ_VO.ClsURTZ
    Public gobjURTZ配列 As New clsURTZ配列_VO.mclsURTZ配列
    Public gobj画面 As New cls画面.mcls画面

    ''' <summary>
    ''' Both arrays start as Nothing and must be sized with ReDim before any element is used. Each
    ''' element of gudtURTZ holds one CSV line; gudtURTZM holds only the five key fields.
    ''' </summary>
    Public gudtURTZ() As Data
    Public gudtURTZM() As Data_2

    ''' <summary>
    ''' Value type: assigning an element copies every field, so changes to the copy do not reach the
    ''' array. Its String fields start as Nothing, not as empty text.
    ''' </summary>
    Public Structure Data
        Dim mintPRSEQ As Integer
        Dim mintLine As Integer
        Dim mintKAISYA As Integer
        Dim mintSDATE As Integer
        Dim mintTENPO As Integer
        Dim mintREGNO As Integer
        Dim mintKUBN As Integer
        Dim mlngKYAKU As Long
        Dim mlngCCD As Long
        Dim mintDDATE As Integer
        Dim mintDENP As Integer
        Dim mintGYO As Integer
        Dim mlngTANTO As Long
        Dim mintSIIRE As Integer
        Dim mintMAKER As Integer
        Dim mintBUMON As Integer
        Dim mintKYKSU As Integer
        Dim mlngJAN As Long
        Dim mintMIX As Integer
        Dim mintITAK As Integer
        Dim mintTOKUBAI As Integer
        Dim mintTAXKUBN As Integer
        Dim mdecKOSU As Decimal
        Dim mdecDKIN As Decimal
        Dim mdecDKINS As Decimal
        Dim mdecUKIN As Decimal
        Dim mdecUKINS As Decimal
        Dim mdecURKIN As Decimal
        Dim mdecURKINS As Decimal
        Dim mdecDKEI As Decimal
        Dim mdecDKEIS As Decimal
        Dim mdecUKEI As Decimal
        Dim mdecUKEIS As Decimal
        Dim mdecURKEI As Decimal
        Dim mdecURKEIS As Decimal
        Dim mintNKUBN As Integer
        Dim mdecNEBK As Decimal
        Dim mdecNEBKS As Decimal
        Dim mdecSKEIANBN As Decimal
        Dim mdecMIXANBN As Decimal
        Dim mdecTAXANBN As Decimal
        Dim mintKYKSO As Integer
        Dim mintKYKSO1 As Integer
        Dim mintUTIME As Integer
        Dim mintZKOSIN As Integer
        Dim mstrHINBAN As String
        Dim mintCOLONO As Integer
        Dim mintSIZENO As Integer
        Dim mintKISETU As Integer
        Dim mstrCOLOR As String
        Dim mstrSSIZE As String
        Dim mintCLass As Integer
        Dim mint予約商品フラグ As Integer
        Dim mint納品書商品カテゴリ As Integer
        Dim mintHSコード As Integer
        Dim mint原産国 As Integer
        Dim mint素材 As Integer
        Dim mint重量 As Integer
        Dim mint重量単位 As Integer
        Dim mint小計値引方法 As Integer
        Dim mint小計値引率 As Integer
        Dim mdecKEI1 As Decimal
        Dim mdecKEI2 As Decimal
        Dim mdecKEI3 As Decimal
        Dim mdecKEI4 As Decimal
        Dim mdecKEI5 As Decimal
        Dim mdecKEI6 As Decimal
        Dim mdecKEI7 As Decimal
        Dim mdecKEI8 As Decimal
        Dim mdecKEI9 As Decimal
        Dim mdecKEI10 As Decimal
        Dim mintCredit_No As Integer
        Dim mintCredit_Kai As Integer
        ''' <summary>
        ''' Per-line error code and message, kept next to the data so a failed line can be reported
        ''' with its own reason.
        ''' </summary>
        Dim mintERR As Integer
        Dim mstrErr As String
        Dim mintSyoriDate As Integer
        Dim mintSyoriTime As Integer
    End Structure

    ''' <summary>
    ''' Only the key fields SDATE, TENPO, REGNO, KUBN and DENP. These are the same five values held
    ''' in the gintBack_* and gintData_* variables below.
    ''' </summary>
    Public Structure Data_2
        Dim mintSDATE As Integer
        Dim mintTENPO As Integer
        Dim mintREGNO As Integer
        Dim mintKUBN As Integer
        Dim mintDENP As Integer
    End Structure


    ''' <summary>
    ''' Each table is created empty with no columns; its schema comes from whatever later fills it.
    ''' </summary>
    Public gdtbTenpo As New DataTable
    Public gdtbBumon As New DataTable
    Public gdtbMaker As New DataTable
    Public gdtbClass As New DataTable
    Public gdtbSiire As New DataTable
    Public gdtbHinban As New DataTable
    Public gdtbTanto As New DataTable
    Public gdtbSname As New DataTable
    Public gdtbRegMF As New DataTable
    Public gdtbMixMT As New DataTable

    Public gdtbDenpErr As New DataTable
    Public gdtbGyoErr As New DataTable

    Public gHeaderTitle As String
    Public gstrH0591MTATitle As String         '画面抬見出し
    Public gint1LineFlag As Integer             'Flag
    Public gstr種別 As String
    Public gint2LineFlag As Integer             'Flag
    Public gintMax_URTZMcolam As Integer
    Public gintMax_URTZTcolam As Integer

    Public gstrCSV_File_Name As String
    ''' <summary>
    ''' Typed Integer although the prefix reads as String.
    ''' </summary>
    Public gstrCSV_File_Co As Integer
    Public gintOK_Co As Integer
    Public gintOKNG_Co As Integer
    Public gintNG_Co As Integer
    Public gintWrite_Co As Integer
    Public gintERRType As Integer
    Public gintRead_Max As Integer
    Public gintUrtzM_Max As Integer
    Public gintUrtzT_Max As Integer
    Public gintUrtzM_Co As Integer
    Public gintUrtzT_Co As Integer
    Public gintTouroku_Co As Integer
    Public gblnInsert As Boolean
    Public gblnUpdate As Boolean

    Public gintTenpo() As Integer                   '配分集計
    Public gintTenpo_max As Integer        '配分集計
    Public gintPrintType As Integer
    Public gstrPrinterNm As String
    Public gstrReadFile As String
    Public gstrOKFile As String
    Public gstrNGFile As String
    ''' <summary>
    ''' Streams for the read file, the OK file and the NG file, each paired with a lock flag below.
    ''' Any stream left open keeps its file in use.
    ''' </summary>
    Public Fs_READ As IO.FileStream
    Public Fs_OK As IO.FileStream
    Public Fs_NG As IO.FileStream
    Public gblnRead_File_Lock As Boolean
    Public gblnOK_File_Lock As Boolean
    Public gblnNG_File_Lock As Boolean
    Public gintWriteLine As Integer
    Public gintGYO As Integer
    Public gintBack_SDATE As Integer
    Public gintBack_TENPO As Integer
    Public gintBack_REGNO As Integer
    Public gintBack_KUBN As Integer
    Public gintBack_DENP As Integer
    ''' <summary>
    ''' The gintData_* set has the same five key fields as gintBack_*, plus the line number GYO.
    ''' </summary>
    Public gintData_SDATE As Integer
    Public gintData_TENPO As Integer
    Public gintData_REGNO As Integer
    Public gintData_KUBN As Integer
    Public gintData_DENP As Integer
    Public gintData_GYO As Integer


    Public gudtM() As clsURTZ_VO.ClsURTZ.Data_M
    Public gudtT() As clsURTZ_VO.ClsURTZ.Data_T
    Public gudtKEY As clsURTZ_VO.ClsURTZ.Data_Key
    Public M_udt_max As Integer
    Public gintURDENGYO As Integer
    Public gblnSEQ_ERR() As Boolean

    Public gdecKOSU As Decimal
    Public gdecURKEIS As Decimal
    Public gdecNEBK As Decimal
    Public gdecSTAX_ALL As Decimal
    Public gdecUTAX_ALL As Decimal
    Public gdecHTAX_ALL As Decimal


    Public gdecSTAX As Decimal
    Public gdecUTAX As Decimal
    Public gint値引端数処理 As Integer
    Public glngKYAKU As Long
    Public glngCCD As Long
    Public gintDDATE As Integer
    Public glngTANTO As Long
    Public gintKYKSO As Integer
    Public gintKYKSO1 As Integer
    Public gintUTIME As Integer

    ''' <summary>
    ''' Command codes for the function-key panel. The values are not contiguous (for example 17 and
    ''' 21), so they cannot be used as array indexes without gaps.
    ''' </summary>
    Public Const C_終了 As Integer = 1       '終了
    Public Const C_中止 As Integer = 3       '中止
    Public Const C_表示 As Integer = 5       '表示
    Public Const C_印字 As Integer = 6       '印字
    Public Const C_ＰＤＦ As Integer = 7      'ＰＤＦ
    Public Const C_ＣＳＶ As Integer = 8      'ＣＳＶ
    Public Const C_確認 As Integer = 9      '確認
    Public Const C_読込 As Integer = 10     '読込
    Public Const C_検索 As Integer = 11     '検索
    Public Const C_実行 As Integer = 12     '実行
    Public Const C_担当 As Integer = 13     '担当
    Public Const C_変更 As Integer = 21     '変更
    Public Const C_設定 As Integer = 17

    '画面色 
    Public gcolFフリー As Color = Color.Black           'フォント
    ''' <summary>
    ''' Font colours per processing mode, paired by name with the background colours and the
    ''' bracketed mode captions that follow.
    ''' </summary>
    Public gcolF新規 As Color = Color.Blue
    Public gcolF変更 As Color = Color.FromArgb(255, 130, 0)
    Public gcolF削除 As Color = Color.FromArgb(255, 0, 130)
    Public gcolF印字 As Color = Color.FromArgb(0, 130, 255)
    Public gcolBフリー As Color = Color.FromArgb(235, 235, 235)     '背景色
    Public gcolB新規 As Color = Color.LightCyan
    Public gcolB変更 As Color = Color.FromArgb(255, 255, 190)
    Public gcolB削除 As Color = Color.FromArgb(255, 190, 255)
    Public gcolB印字 As Color = Color.FromArgb(190, 255, 255)

    Public gstrフリー処理 As String = ""
    Public gstr新規処理 As String = "[ 新規処理 ]"
    Public gstr変更処理 As String = "[ 変更処理 ]"
    Public gstr削除処理 As String = "[ 削除処理 ]"
    Public gstr印字処理 As String = "[ 出力処理 ]"

    ''' <summary>
    ''' Bound 210 gives 211 entries, 0 to 210. In the code shown, intFlag 0 means the column is not
    ''' specified and 1 means it is. Entry 202 is reused to hold the OK-file cleanup settings
    ''' instead.
    ''' </summary>
    Public gudt項目Data(210) As 項目Data                '項目調整データ
    Public Structure 項目Data
        Dim strDummy As String
        Dim strName As String
        Dim intFlag As Integer
        Dim intColam As Integer
        Dim intCheck As Integer
        Dim intNumeric As Integer
        Dim intZero As Integer
        Dim intByte As Integer
        Dim intNull As Integer
    End Structure

    ''' <summary>
    ''' Bound 4 gives five header sets, each with thirty name slots.
    ''' </summary>
    Public gudt帳票ヘッダー項目Data(4) As 帳票ヘッダー項目                '項目調整データ
    Public Structure 帳票ヘッダー項目
        Dim mstrHeaderNm1 As String
        Dim mstrHeaderNm2 As String
        Dim mstrHeaderNm3 As String
        Dim mstrHeaderNm4 As String
        Dim mstrHeaderNm5 As String
        Dim mstrHeaderNm6 As String
        Dim mstrHeaderNm7 As String
        Dim mstrHeaderNm8 As String
        Dim mstrHeaderNm9 As String
        Dim mstrHeaderNm10 As String
        Dim mstrHeaderNm11 As String
        Dim mstrHeaderNm12 As String
        Dim mstrHeaderNm13 As String
        Dim mstrHeaderNm14 As String
        Dim mstrHeaderNm15 As String
        Dim mstrHeaderNm16 As String
        Dim mstrHeaderNm17 As String
        Dim mstrHeaderNm18 As String
        Dim mstrHeaderNm19 As String
        Dim mstrHeaderNm20 As String
        Dim mstrHeaderNm21 As String
        Dim mstrHeaderNm22 As String
        Dim mstrHeaderNm23 As String
        Dim mstrHeaderNm24 As String
        Dim mstrHeaderNm25 As String
        Dim mstrHeaderNm26 As String
        Dim mstrHeaderNm27 As String
        Dim mstrHeaderNm28 As String
        Dim mstrHeaderNm29 As String
        Dim mstrHeaderNm30 As String
    End Structure


    Public gcntFP As New cntFkeyPanel.cntFkeyPanel

    ''' <summary>
    ''' Each array has 81 slots, 0 to 80. Only the slots exist; every entry is Nothing until a
    ''' control is assigned to it.
    ''' </summary>
    Public glblM(80) As Label          'ラベル
    Public gChkT(80) As CheckBox
    Public gtxtC(80) As NnsTextBox.NnsTextBox             'コンポジットエリア

    Public gchkM(80) As CheckBox

    ''' <summary>
    ''' Bound 5 gives six entries.
    ''' </summary>
    Public gudtCommandData(5) As Command項目                '項目調整データ
    Public Structure Command項目
        Dim mstrConnand As String
    End Structure

    'ＯＫファイル削除
    Public Sub SubOK_FIle_Delete()
        ' Entry 202 supplies the folder (strDummy), the file-name prefix (strName) and the number
        ' of days to keep (intFlag).
        Dim strPath As String = gudt項目Data(202).strDummy
        Dim strFileNm As String = gudt項目Data(202).strName
        ' The cutoff is the yyyyMMdd number for intFlag days before now. Numbers in yyyyMMdd form
        ' sort in date order, so a plain integer comparison works. With intFlag 30, a file dated
        ' 31 or more days back is deleted and one dated exactly 30 days back stays. With intFlag 0
        ' the cutoff is today, so every earlier file goes.
        Dim intDelDate As Integer = CInt(Format(Now.AddDays(gudt項目Data(202).intFlag * -1), "yyyyMMdd"))
        Dim strFile As String
        Dim intDate As Integer
        ' Only names of the form prefix_*.csv are listed. An empty folder skips the loop, and a
        ' missing folder makes GetFiles throw before anything is deleted. A file that cannot be
        ' deleted throws out of the loop and leaves the remaining files in place.
        For Each strFile In System.IO.Directory.GetFiles(strPath, strFileNm & "_*.csv")
            ' The yyyyMMdd date is the eight characters after "prefix_" in the file name, whatever
            ' follows them and however the folder or the extension is written. A file without a
            ' number there is skipped.
            If Integer.TryParse(Left(Mid(IO.Path.GetFileNameWithoutExtension(strFile), Len(strFileNm) + 2), 8), intDate) AndAlso intDate < intDelDate Then
                '削除処理
                System.IO.File.Delete(strFile)
            End If
        Next
    End Sub
    '小計値引の項目をチェック
    Public Function Check小計値引指定() As Boolean
        ' An empty message means the definition passed; any non-empty text leads to the warning
        ' and False at the end.
        Dim strMSG As String = ""
        ' Required columns are checked in a fixed order, and only the first missing one is
        ' reported, named by its own strName. For example, if entries 3 and 10 are both unset,
        ' only entry 3 is named.
        If gudt項目Data(2).intFlag = 0 Then
            '店番
            strMSG = gudt項目Data(2).strName & " は必須のCSV項目です"
        ElseIf gudt項目Data(3).intFlag = 0 Then
            '日付
            strMSG = gudt項目Data(3).strName & " は必須のCSV項目です"
        ElseIf gudt項目Data(5).intFlag = 0 Then
            '区分
            strMSG = gudt項目Data(5).strName & " は必須のCSV項目です"
        ElseIf gudt項目Data(9).intFlag = 0 Then
            '行番号
            strMSG = gudt項目Data(9).strName & " は必須のCSV項目です"
        ElseIf gudt項目Data(10).intFlag = 0 Then
            '数量
            strMSG = gudt項目Data(10).strName & " は必須のCSV項目です"
        ElseIf gudt項目Data(11).intFlag = 0 Then
            '売上金額
            strMSG = gudt項目Data(11).strName & " は必須のCSV項目です"
        ElseIf gudt項目Data(18).intFlag = 0 Then
            '値引金額
            strMSG = gudt項目Data(18).strName & " は必須のCSV項目です"
        ElseIf gudt項目Data(23).intFlag = 0 Then
            '計上区分
            strMSG = gudt項目Data(23).strName & " は必須のCSV項目です"
        ElseIf gudt項目Data(26).intFlag = 0 Then
            '値引数量
            strMSG = gudt項目Data(26).strName & " は必須のCSV項目です"
        Else
            ' These checks run only when all required columns are present and entry 68 or 69 is
            ' specified. If neither is specified, the function falls through to the empty-message
            ' test and returns True.
            If gudt項目Data(68).intFlag = 1 Or gudt項目Data(69).intFlag = 1 Then
                ' Entry 69 is rejected without entry 68. With 68 set, any of entries 37 to 40 also
                ' being set is rejected. For example, 68 = 1, 69 = 0 and 38 = 1 gives the second
                ' message.
                If gudt項目Data(69).intFlag = 1 And gudt項目Data(68).intFlag = 0 Then
                    strMSG = gudt項目Data(69).strName & " 項目の指定がありますが" & vbCrLf _
                           & gudt項目Data(68).strName & " 項目の指定がありません。"
                Else
                    ' The loop stops at the first specified entry, since the message is the same
                    ' for each.
                    For intCnt As Integer = 37 To 40
                        If gudt項目Data(intCnt).intFlag = 1 Then
                            strMSG = "小計値引の項目を使用する場合は" & vbCrLf _
                                   & "値引税抜 ～ 小計按分 の項目は指定出来ません"
                            Exit For
                        End If
                    Next
                End If
            End If
            ' True is returned only from here, after every check has passed.
            If strMSG = "" Then
                Return True
            End If
        End If
        ' Every failure path ends here, so the caller gets only False; the user has already seen
        ' the reason in this box.
        MessageBox.Show(strMSG, "定義確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    Public gblnAutoRun As Boolean = False           '自動実行かどうか
    ''' <summary>
    ''' Starts at -1 until code elsewhere sets a position.
    ''' </summary>
    Public gintUrtzM_Co_StartIdx As Integer = -1    '自動実行時の取込済レコードの開始レコード位置

    Public gdec小計値引対象額 As Decimal = 0


End Module

Namespace My.Resources
    
    ''' <summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Created on first access and kept for every later lookup.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' While this is Nothing, ResourceManager lookups use the current thread's UI culture.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' Resources are looked up under the base name H0591VO.Resources in the
                    ' assembly that contains this module.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("H0591VO.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' Setting a culture makes later resource lookups use it instead of the thread's UI
                ' culture.
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace

Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' A synchronized wrapper around one settings instance, so all callers share the same
        ''' values.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings 自動保存機能"
#If _MyType = "WindowsForms" Then
        ''' <summary>
        ''' Records whether the shutdown handler is attached, so it is attached only once however
        ''' often Default is read.
        ''' </summary>
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' Settings are written at shutdown only when the application is set to save them on
            ' exit.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   ' The flag is tested before and again inside the lock, so two threads reading
                   ' Default at the same moment cannot both attach the handler.
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    ''' <summary>
    ''' Exposes the shared settings instance as My.Settings.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.H0591VO.My.MySettings
            Get
                ' Reading Default here also attaches the shutdown save handler on first use.
                Return Global.H0591VO.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
