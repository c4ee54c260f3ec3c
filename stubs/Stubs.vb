' スタブ: 店舗の共通クラスライブラリ・コントロールと Oracle のデータプロバイダの代わり。
' 本物はこの環境で入手できない。H0591MTA.vb は生成するか型として宣言するだけで、メンバーは呼ばない。
' このため中身のない型だけを置く。生成にデータベースも画面も要らない。
Namespace clsCommDB
    Public Class mclsCommDB
    End Class
End Namespace
Namespace Oracle.DataAccess.Client
    ''' <summary>
    ''' ODP.NET's OracleConnection derives from DbConnection and has ConnectionString, Open and
    ''' Close, but this class has no members, so it can be created and declared but cannot connect.
    ''' </summary>
    Public Class OracleConnection
    End Class
End Namespace
Namespace clsTENPO
    Public Class mclsTENPO
    End Class
End Namespace
Namespace clsBUMON
    Public Class mclsBUMON
    End Class
End Namespace
Namespace clsTANTO
    Public Class mclsTANTO
    End Class
End Namespace
Namespace clsSYSTM
    Public Class mclsSYSTM
    End Class
End Namespace
Namespace clsMAKER
    Public Class mclsMAKER
    End Class
End Namespace
Namespace clsCLASS
    Public Class mclsCLASS
    End Class
End Namespace
Namespace clsHINBAN
    Public Class mclsHINBAN
    End Class
End Namespace
Namespace clsSNAME
    Public Class mclsSNAME
    End Class
End Namespace
Namespace clsSIIRE
    Public Class mclsSIIRE
    End Class
End Namespace
Namespace clsSYOHN_VO
    Public Class mclsSYOHN_VO
    End Class
End Namespace
Namespace clsTAXMF
    Public Class mclsTAXMF
    End Class
End Namespace
Namespace clsREGMF
    Public Class mclsREGMF
    End Class
End Namespace
Namespace clsKMF
    Public Class mclsKMF
    End Class
End Namespace
Namespace clsMIXMT
    Public Class mclsMIXMT
    End Class
End Namespace
Namespace cls共通
    Public Class mFrmPassWord
    End Class
    Public Class mClsＪＡＮ管理
    End Class
    Public Class mclsTAX
    End Class
End Namespace
Namespace Frm店舗選択
    Public Class mFrm店舗選択
    End Class
End Namespace
Namespace clsURTZ_VO
    Public Class ClsURTZ
        Public Structure Data_M
            Dim mintDummy As Integer
        End Structure
        Public Structure Data_T
            Dim mintDummy As Integer
        End Structure
        Public Structure Data_Key
            Dim mintDummy As Integer
        End Structure
    End Class
End Namespace
Namespace clsURTZ配列_VO
    Public Class mclsURTZ配列
    End Class
End Namespace
Namespace cls画面
    Public Class mcls画面
    End Class
End Namespace
Namespace cntFkeyPanel
    Public Class cntFkeyPanel
    End Class
End Namespace
Namespace NnsTextBox
    Public Class NnsTextBox
    End Class
End Namespace
