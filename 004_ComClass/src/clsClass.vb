' Holds timetable-related list properties and a constructor that wires in shared dependencies.
' Every list property starts as Nothing, and no code here fills any of them, so callers must check
' for Nothing before use. The parameterized constructor stores the database object, SY and TC,
' then builds L_CL_INFO from the stored database and the teacher id. The database must therefore
' be assigned before that call. The parameterless constructor assigns nothing, so L_CL_INFO and
' the dependencies stay unset.
Partial Public Class CL

#Region "時間割"

    '-------------------------------------------------------------------------------
    ' 共通フィールド
    '-------------------------------------------------------------------------------
    Public Property L_JD_JIKANWARI As LIST_JD_JIKANWARI = Nothing
    ''' <summary>
    ''' L_ and Z_ properties come in pairs of the same list type, as here and for NAME, KOMA,
    ''' SYUUAN_JUNKYO, SYUUAN_OPEN, MSUBJECT and MSUBJECT_MASTER, and each stays Nothing until
    ''' assigned.
    ''' </summary>
    Public Property Z_JD_JIKANWARI As LIST_JD_JIKANWARI = Nothing
    Public Property L_JD_JIKANWARI_ASA As LIST_JD_JIKANWARI_ASA = Nothing
    Public Property L_JD_MSUBJECT As LIST_JD_MSUBJECT = Nothing
    Public Property Z_JD_MSUBJECT As LIST_JD_MSUBJECT = Nothing
    Public Property L_JD_SUBJECT_JISUU As LIST_JD_SUBJECT_JISUU = Nothing
    ''' <summary>
    ''' Defaults to -1 rather than the Integer default of 0.
    ''' </summary>
    Public Property DelFlg As Integer = -1


    '-------------------------------------------------------------------------------
    ' 時間割
    '-------------------------------------------------------------------------------
    Public Property L_JD_JIKANWARI_NAME As LIST_JD_JIKANWARI_NAME = Nothing
    Public Property Z_JD_JIKANWARI_NAME As LIST_JD_JIKANWARI_NAME = Nothing
    Public Property L_JD_JIKANWARI_KOMA As LIST_JD_JIKANWARI_KOMA = Nothing
    Public Property Z_JD_JIKANWARI_KOMA As LIST_JD_JIKANWARI_KOMA = Nothing

    Public Property L_JD_SYUUAN_KOMA As LIST_JD_SYUUAN_KOMA = Nothing
    Public Property L_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO = Nothing
    Public Property Z_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO = Nothing
    Public Property L_JD_SYUUAN_OPEN As LIST_JD_SYUUAN_OPEN = Nothing
    Public Property Z_JD_SYUUAN_OPEN As LIST_JD_SYUUAN_OPEN = Nothing


    Public Property L_JD_MSUBJECT_MASTER As LIST_JD_MSUBJECT_MASTER = Nothing
    Public Property Z_JD_MSUBJECT_MASTER As LIST_JD_MSUBJECT_MASTER = Nothing


#End Region

    '-------------------------------------------------------------------------------
    '　一覧表　（生成、クリア)
    '--------------------------------------------  ----------------------------------
    '　時間割用
    '--------------------------------------------  ----------------------------------
    Public Property C_JD_JIKANWARI As LIST_JD_JIKANWARI = Nothing
    ''' <summary>
    ''' C_ lists also start as Nothing; C_JD_SYUUAN and C_JD_SYUUAN_SAVE use list types that no L_
    ''' or Z_ property here shares.
    ''' </summary>
    Public Property C_JD_JIKANWARI_NAME As LIST_JD_JIKANWARI_NAME = Nothing
    Public Property C_JD_JIKANWARI_KOMA As LIST_JD_JIKANWARI_KOMA = Nothing
    Public Property C_JD_SYUUAN As LIST_JD_SYUUAN = Nothing
    Public Property C_JD_SYUUAN_KOMA As LIST_JD_SYUUAN_KOMA = Nothing
    Public Property C_JD_SYUUAN_SAVE As LIST_JD_SYUUAN_SAVE = Nothing

    '-------------------------------------------------------------------------------
    '　一覧表　（生成、クリア)
    '--------------------------------------------  ----------------------------------
    Public Property L_JD_SYUUAN_MEMO As LIST_JD_SYUUAN_MEMO = Nothing
    Public Property C_JD_SYUUAN_MEMO As LIST_JD_SYUUAN_MEMO = Nothing

    '--------------------------------------------  ----------------------------------
    '　処理
    '--------------------------------------------  ----------------------------------
    Public Sub New()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, _
                   ByVal prmSY As TaldeLix.SY, _
                   ByVal prmTC As ComTeacher.TC, _
                   ByVal prmTeacherId As String)
        ' Any exception, including one thrown while building L_CL_INFO, is rethrown with a bare
        ' Throw, which keeps the original stack trace.
        Try
            'ロジッククラス作成
            Me._DB = prmDB
            ' SY and TC are stored as passed; L_CL_INFO uses only _DB and the teacher id, so their
            ' order does not affect it.
            Me.SY = prmSY
            Me.TC = prmTC

            'クラス情報
            Me.L_CL_INFO = New LIST_CL_INFO(Me._DB, prmTeacherId)
        Catch ex As Exception
            Throw
        End Try
    End Sub


End Class
