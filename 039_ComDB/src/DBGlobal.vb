Namespace Global.ComDB

    ''' <summary>
    ''' プログラム全体で共有するデータベース関連のオブジェクト
    ''' </summary>
    Public Module DBGlobal

        ''' <summary>データベース（F_Login で作成）</summary>
        Public G_DB As ComLib.DB.clsDB = Nothing

        ''' <summary>システムマスタ</summary>
        Public G_SY As TaldeLix.SY = Nothing

        ''' <summary>ログイン中の先生の情報</summary>
        Public G_TC As ComTeacher.TC = Nothing

    End Module

    ''' <summary>マスタの削除フラグ（DelFlg）の値</summary>
    Public Enum MasterDBDelFlg
        ''' <summary>削除</summary>
        DataDelete = 1
    End Enum

End Namespace
