''' <summary>
''' 通知表作成の窓口
''' </summary>
Public Module mdlInterface

    ''' <summary>
    ''' 評定の欄を使うかどうか（その学年の学習のようすの書式に評定の段階があるとき True）
    ''' </summary>
    Public Function IsHyoteiEnabled(ByVal prmTC As ComTeacher.TC, ByVal prmTCN As ComTeacher.TCN, ByVal prmTeacherKbn As Integer, _
                                    ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal blnDisp As Boolean) As Boolean

        If Not G_Page.ContainsKey(prmNen) Then Return False

        Return G_Page(prmNen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai > 0

    End Function

End Module
