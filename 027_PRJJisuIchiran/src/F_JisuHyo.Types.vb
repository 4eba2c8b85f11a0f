' Declares helper types nested in F_JisuHyo: a pair of year and grade values for fetching master
' data by joining, and a two-value planned/actual kind for CLS_Score.fncGetJuyten.
Option Explicit On

Imports System.Data.SqlClient
Imports ComClass.CLS_Kamoku
Imports ComClass.CLS_Kyouin_Kanren
Imports ComClass.CLS_Score
Imports ComClass.CLS_Score.HyouKbn
Imports ComClass.CLS_Score.YJKbn
Imports ComClass.CLS_Score.JyutenTaniKbn
Imports ComClass.CLS_Seiseki
Imports ComClass.CLS_Syukketu
Imports ComClass.CLS_Syoken
Imports ComClass.CLS_Ichiran
Imports ComClass.CLS_Kumi_Ichiran
Imports ComClass.CLS_Jugyonittei
Imports PRJ_JisuIchiran.Common
Imports ComShare.MS

Partial Public Class F_JisuHyo
    Inherits ComControl.ComHimaFormB

    '結合する方法でマスタを取得する際に使う
    Private Structure NENDO_NEN
        Dim Nendo As Integer  '年度
        Dim Nen As Integer  '学年
    End Structure

    'CLS_Score.fncGetJuyten で使う
    'ToClass・Allを扱わない
    Enum YJKbn
        ''' <summary>
        ''' Inside F_JisuHyo this nested enum takes precedence over the imported CLS_Score.YJKbn, so
        ''' unqualified YJKbn means only these two members.
        ''' </summary>
        Yotei
        Jisseki
    End Enum

End Class
