' Placeholder: stands for PRJ_MimamoriNote (みまもりノート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_MimamoriNote

    Public Class F_MimamoriNote
        Inherits Global.Placeholders.F_Placeholder

        Public Property P_TC_INFO As ComTeacher.TC_INFO
        Public Property P_LAST_NO As String

        Public Sub New()
            MyBase.New("みまもりノート", "PRJ_MimamoriNote")
        End Sub

    End Class

    ''' <summary>
    ''' みまもりノートの記録を選んで貼り付ける画面（通知表・所見一覧から開く）。記録を選べないので
    ''' PasteMimamoriNote は起きない。
    ''' </summary>
    Public Class F_Class
        Inherits Global.Placeholders.F_Placeholder

        Public Enum 起動モード種類
            所見一覧
            自動活動
        End Enum

        Public Property 起動モード As 起動モード種類
        Public Property P_DB As ComLib.DB.clsDB
        Public Property P_TC_INFO As ComTeacher.TC_INFO
        Public Property P_ClassId As String
        Public Property P_JidoId As String

        ''' <summary>選んだ記録を貼り付ける</summary>
        Public Event PasteMimamoriNote(ByVal Contents As ComClass.JD_MIMAMORI)

        Public Sub New()
            MyBase.New("みまもりノートの貼り付け", "PRJ_MimamoriNote")
        End Sub

    End Class

End Namespace
