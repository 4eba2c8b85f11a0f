''' <summary>
''' Holds one pupil's roster record and builds display text and composite string keys from it. Every
''' field starts at -1 or an empty string. Each key is rebuilt from the current property values on
''' every read, so a key changes whenever any field it joins is reassigned.
''' </summary>
Public Class ZN_JIDO
    '年度
    Public Property Nendo As Integer = -1
    '管理番号
    Public Property ManagementNo As String = String.Empty
    '年
    Public Property Nen As Integer = -1
    '組
    Public Property Kumi As String = String.Empty
    '名簿番号
    Public Property MeiboNo As Integer = -1
    '出席番号
    Public Property Syuseki As Integer = -1
    '児童氏名
    Public Property Name As String = String.Empty
    '児童ふりがな
    Public Property FName As String = String.Empty
    '男女
    Public Property Sex As String = String.Empty
    '削除フラグ
    Public Property DelFlg As Integer = -1

    Public Overrides Function ToString() As String
        ' Pads the roster number on the left with spaces to two characters, then adds two spaces
        ' and the name: MeiboNo 5 and Name "A" give " 5  A". Three-digit numbers are not cut, and
        ' an unset record shows "-1".
        Return Me.MeiboNo.ToString.PadLeft(2, Chr(32)) & "  " & Me.Name

    End Function

    '********************************************************************************
    '機能：キー１プロパティ
    '引数：なし
    '戻値：キー１(Nendo_Nen_ManagementNo)
    '********************************************************************************
    Public ReadOnly Property Key1 As String
        Get
            ' Joins year, grade and management number with underscores: Nendo 7, Nen 3 and
            ' ManagementNo "K01" give "7_3_K01". Key2 is its leading part.
            Return Me.Nendo.ToString & "_" & Me.Nen.ToString & "_" & Me.ManagementNo
        End Get
    End Property

    '********************************************************************************
    '機能：キー２プロパティ
    '引数：なし
    '戻値：キー２(Nendo_Nen)
    '********************************************************************************
    Public ReadOnly Property Key2 As String
        Get
            Return Me.Nendo.ToString & "_" & Me.Nen.ToString
        End Get
    End Property

    '********************************************************************************
    '機能：キー３プロパティ
    '引数：なし
    '戻値：キー３(Nendo_Nen_Kumi_MeiboNo)
    '********************************************************************************
    Public ReadOnly Property Key3 As String
        Get
            ' Extends Key4 with the roster number: Nendo 7, Nen 3, Kumi "2" and MeiboNo 12 give
            ' "7_3_2_12".
            Return Me.Nendo.ToString & "_" & Me.Nen.ToString & "_" & Me.Kumi & "_" & Me.MeiboNo.ToString
        End Get
    End Property

    '********************************************************************************
    '機能：キー４プロパティ
    '引数：なし
    '戻値：キー４(Nendo_Nen_Kumi)
    '********************************************************************************
    Public ReadOnly Property Key4 As String
        Get
            Return Me.Nendo.ToString & "_" & Me.Nen.ToString & "_" & Me.Kumi
        End Get
    End Property

    '********************************************************************************
    '機能：キー５プロパティ
    '引数：なし
    '戻値：キー５(Nendo_Nen_Sex)
    '********************************************************************************
    Public ReadOnly Property Key5 As String
        Get
            ' Uses the same year-and-grade prefix as Key2, followed by the Sex string.
            Return Me.Nendo.ToString & "_" & Me.Nen.ToString & "_" & Me.Sex
        End Get
    End Property

    '#############################################################################
    'クラス　：　ZN_JIDO
    '概要：児童データに関する情報を出力する。

    '更新日：2010.02.03

    '#############################################################################

End Class
