Imports Microsoft.VisualBasic
Imports System
Imports ComDB

''' <summary>
''' One lesson slot of a timetable. It carries the same teacher, year, grade, class and child fields
''' as JD_JIKANWARI_NAME, plus the period number in Time.
''' </summary>
Public Class JD_JIKANWARI_KOMA

    '<PROPERTY項目> ''***************************************************************************************
    ''' <summary>
    ''' 先生ＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property TeacherId() As String = String.Empty

    ''' <summary>
    ''' 年度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Nendo() As Integer = -1

    ''' <summary>
    ''' 学年
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Nen() As Integer = -1

    ''' <summary>
    ''' クラスＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property ClassId() As String = String.Empty

    ''' <summary>
    ''' 児童ＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property JidoId() As String = String.Empty

    ''' <summary>
    ''' 連番
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property RenNo() As Integer = -1


    ''' <summary>
    ''' 時限
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Time() As Integer = -1

    ''' <summary>
    ''' 名称
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Name() As String = String.Empty

    ''' <summary>
    ''' Defaults to -1 like the other integer fields, so a 0 here is a value that was assigned, not
    ''' the starting state.
    ''' </summary>
    Public Property Minutes() As Integer = -1

    ''' <summary>
    ''' 使用フラグ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property UseFlg() As Integer = -1

End Class
