' Builds one pupil's value for one column from the pupil, the column key and the cell text,
' checking the text as it goes.
Option Strict On
Option Explicit On
Imports ComLib
Imports ComShare
Imports ComClass
Imports TaldeLix
Public Class HojoboInfo
  Public Property JidoId As String = String.Empty
  Public Property KantenCd As Integer = 0
  Public Property RenNo As Integer = 0
  Public Property Hyoka As String = String.Empty

  Public Sub New(ByVal Jido As JidoInfo, ByVal code As HojoboDataInfo, ByVal strValue As String, ByVal lstError As List(Of Object()))
    Me.JidoId = Jido.DAT.JidoId
    Me.KantenCd = code.KantenCd
    Me.RenNo = code.RenNo

    ' Empty text leaves Hyoka as String.Empty, with no error.
    If String.IsNullOrEmpty(strValue) = True Then
    Else
      ' Only columns with a nonzero RenNo are checked. The text is upper-cased, so "b" becomes
      ' "B". Anything other than A, B or C adds sheet name, pupil row, column letter and message
      ' to lstError, but the value is still kept.
      If Me.RenNo <> 0 Then
        Me.Hyoka = strValue.ToUpper
        If Me.Hyoka <> "A" AndAlso Me.Hyoka <> "B" AndAlso Me.Hyoka <> "C" Then
          lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col), "A、B、Cのいずれかを入力してください。"})
        End If
      Else
        ' With RenNo 0 the text is stored as typed, unchecked.
        Me.Hyoka = strValue
      End If
    End If
  End Sub
End Class
