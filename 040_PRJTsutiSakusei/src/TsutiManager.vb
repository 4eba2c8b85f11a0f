Imports ComClass
Imports ComTeacher

''' <summary>
''' 通知表を作るクラスのデータ
''' </summary>
''' <remarks>通知表の画面が GetTsutiDatas / SetClassInfo で渡したデータを持つ。印刷とプレビューはここから読む。</remarks>
Public Class TsutiManager

    ''' <summary>システムのデータ</summary>
    Public Property P_SY As TaldeLix.SY = Nothing
    ''' <summary>先生のデータ</summary>
    Public Property P_TC As TC = Nothing
    ''' <summary>先生の学年のデータ</summary>
    Public Property P_TCN As TCN = Nothing
    ''' <summary>クラスのデータ</summary>
    Public Property P_CL As CL = Nothing
    ''' <summary>学年・学期</summary>
    Public Property P_Nen As Integer = -1
    ''' <summary>
    ''' P_Nen and P_Gaki both start at -1 and are set together by GetTsutiDatas. After that,
    ''' ChangeGaki replaces only P_Gaki, so the grade stays the one passed when the data was last
    ''' loaded.
    ''' </summary>
    Public Property P_Gaki As Integer = -1

    ''' <summary>児童の記録・出欠（出欠の画面が読み直したときはその画面のもの）</summary>
    Public Property P_JD_INFO As LIST_JD_INFO = Nothing
    ''' <summary>
    ''' These four lists are set only by SetClass, to the lists held by the current CL. They change
    ''' whenever the class is replaced.
    ''' </summary>
    Public Property P_JD_SYUSSEKI_S As LIST_JD_SYUSSEKI_S = Nothing
    Public Property P_JD_SYUSSEKI_M As LIST_JD_SYUSSEKI_M = Nothing
    Public Property P_JD_SYUSSEKI_D As LIST_JD_SYUSSEKI_D = Nothing

    ''' <summary>文字を縮小する欄（欄の名前 → 縮小する）</summary>
    Public Property P_FontControl As New Dictionary(Of String, Boolean)

    ''' <summary>
    ''' クラスのデータを入れる
    ''' </summary>
    Public Sub SetClass(ByVal prmCL As CL)
        ' GetTsutiDatas and SetClassInfo both go through here, so the class and its four lists are
        ' always replaced together. A Nothing prmCL throws on the next line, after P_CL has
        ' already been assigned.
        P_CL = prmCL
        P_JD_INFO = prmCL.L_JD_INFO
        P_JD_SYUSSEKI_S = prmCL.L_JD_SYUSSEKI_S
        P_JD_SYUSSEKI_M = prmCL.L_JD_SYUSSEKI_M
        P_JD_SYUSSEKI_D = prmCL.L_JD_SYUSSEKI_D
    End Sub

    ''' <summary>
    ''' 欄の文字を縮小するか
    ''' </summary>
    Public Function IsFontControl(ByVal prmRan As String) As Boolean
        ' The ContainsKey check makes an unknown field, or any field before SetAutoFontControl has
        ' filled the dictionary, return False instead of throwing KeyNotFoundException.
        Return P_FontControl.ContainsKey(prmRan) AndAlso P_FontControl(prmRan)
    End Function

End Class
