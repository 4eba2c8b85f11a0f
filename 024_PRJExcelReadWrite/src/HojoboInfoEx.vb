' Pairs a TC_TANGEN, plus an optional TC_TANGEN_HOJO, with the sheet column they occupy.
Option Strict On
Option Explicit On
Imports ComLib
Imports ComShare
Imports ComClass
Imports TaldeLix
Public Class HojoboInfoEx

  Public Property Memo As Boolean = False

  Public Property TC_TANGEN As ComTeacher.TC_TANGEN = Nothing
  Public Property TC_HOJOBO As ComTeacher.TC_TANGEN_HOJO = Nothing
  Public Property ColIndex As Integer = 0

  Public Sub New(ByVal TAN As ComTeacher.TC_TANGEN, ByVal HOJ As ComTeacher.TC_TANGEN_HOJO, ByVal intCol As Integer)
    Me.TC_TANGEN = TAN
    Me.TC_HOJOBO = HOJ
    Me.ColIndex = intCol
  End Sub

  ''' <summary>
  ''' Without a TC_TANGEN_HOJO the entry is flagged Memo, and TC_HOJOBO stays Nothing whenever Memo
  ''' is True.
  ''' </summary>
  Public Sub New(ByVal TAN As ComTeacher.TC_TANGEN, ByVal intCol As Integer)
    Me.Memo = True
    Me.TC_TANGEN = TAN
    Me.ColIndex = intCol
  End Sub
End Class
