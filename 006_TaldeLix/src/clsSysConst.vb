''' <summary>
''' System codes that callers name through TaldeLix (TaldeLix.clsSysConst.…).
''' </summary>
Public Class clsSysConst

    ''' <summary>
    ''' ミニテストの回（ComShare.CS.clsCst.ミニテスト区分 と同じ値）
    ''' </summary>
    Public Enum ミニテスト区分
        第1回 = ComShare.CS.clsCst.ミニテスト区分.第1回
    End Enum

    ''' <summary>
    ''' テストの区分（単元の Status / テストの Syosetsu）。0 = 本試、1 = 小設問
    ''' </summary>
    Public Enum Status区分
        本試 = 0
    End Enum

End Class
