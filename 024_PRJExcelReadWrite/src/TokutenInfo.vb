' Converts one cell for one JidoInfo into a TokutenInfo. It checks the text and, instead of
' throwing, appends a (sheet name, row, column letter, message) entry to lstError.
Option Strict On
Option Explicit On

Imports ComControl
Imports ComClass
Imports PRJ_TsutiSakusei
Imports ComShare

Public Class TokutenInfo
    ''' <summary>0...単元　1...補助簿</summary>
    Public Property Hojobo As Boolean = False

    Public Property JidoId As String = String.Empty
    Public Property Nyujun As Integer = 0
    Public Property KantenCd As Integer = 0
    Public Property Ketu As Integer = 0
    Public Property Tokuten As Integer = 0
    Public Property RenNo As Integer = 0
    Public Property Hyoka As String = String.Empty

    Public Sub New(ByVal Jido As JidoInfo, ByVal code As TokutenDataInfo, ByVal strValue As String, _
                    ByVal lstError As List(Of Object()))
        Dim errFlg As Boolean

        If code.Hojobo = False Then
            errFlg = False
            Me.JidoId = Jido.DAT.JidoId
            Me.Nyujun = code.Nyujun
            Me.KantenCd = code.KantenCd

            ' A blank cell gets Tokuten -1 to mark that nothing was entered, and 得点設定 in
            ' TokutenJidoDic stores that with DelFlg 1.
            If String.IsNullOrEmpty(strValue) Then
                Me.Tokuten = -1
                Exit Sub
            End If
            If strValue = "欠" Then
                Me.Ketu = 1
                Exit Sub
            End If
            ' A failed parse leaves Tokuten at 0, which passes the range test, so this flag is
            ' what reports it; e.g. "12a" fails here, and "15" with Haiten 10 fails the range test
            ' below.
            If Integer.TryParse(strValue, Me.Tokuten) = False Then
                errFlg = True
            End If
            If (Me.Tokuten < 0) OrElse (code.Haiten < Me.Tokuten) Then
                errFlg = True
            End If

            ' The entry is still built, and TokutenJidoDic still adds it, even when an error is
            ' recorded.
            If errFlg = True Then
                lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col) _
                            , "０以上配点以下の整数を入力してください。"})
            End If
        Else
            Me.Hojobo = True
            Me.JidoId = Jido.DAT.JidoId
            Me.RenNo = code.RenNo

            If String.IsNullOrEmpty(strValue) Then
                Exit Sub
            End If
            ' Lowercase a, b and c are accepted, and the uppercased text is stored whether it
            ' passes the check or not.
            strValue = strValue.ToUpper
            If (strValue <> "A") AndAlso (strValue <> "B") AndAlso (strValue <> "C") Then
                lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col) _
                            , "A、B、Cのいずれかを入力してください。"})
            End If
            Me.Hyoka = strValue
        End If
    End Sub
End Class
