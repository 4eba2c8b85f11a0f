' Provides the custom WinForms controls built on ComHimaCombobox, Label and Panel. Each combo box
' fills its list with small item objects whose ToString gives the shown text, and SelectedValue
' maps between the selected item and its plain value. ComHimaLabel measures its text with a
' Graphics from CreateGraphics and changes its height or font size to fit. ComHimaPanel hides its
' visible ComHimaPicture children and paints them itself. Fixed pictures are baked into a cached
' background bitmap (_BaseImage), and non-fixed ones are drawn onto a copy of it (_DrawImage).
' OverrapPicture ties the two together and runs again on every runtime size change.
Imports System.Runtime.InteropServices
Imports System.ComponentModel


Public Class ComHimaKumiCombo
    Inherits ComHimaCombobox

    '**********************************************************
    '　☆ ComHimaKumiCombo（組選択コンボボックス） ☆
    '
    '　　クラスの直接の継承：ComHimaCombobox
    '**********************************************************

#Region "★コンストラクタ等★"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        'デザイン時の設定
        Me.BorderWidth = 2 'ボーダー幅
        Me.DisplayItems = 12   '表示件数
    End Sub

    ''' <summary>
    ''' SelectedIndexに対するプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedValue() As String
        Get
            ' Every entry in Items must be a KumiItem, because CType throws InvalidCastException
            ' for any other type. The item with an empty Kumi shows as "全クラス", and its value is
            ' String.Empty, the same as when nothing is selected.
            Dim objItem As KumiItem
            objItem = CType(Me.SelectedItem, KumiItem) '選択されているListItemオブジェクト取得
            If objItem Is Nothing Then
                Return String.Empty '未選択の場合
            Else
                Return objItem.Kumi
            End If
        End Get
        Set(ByVal Value As String)
            Dim i As Integer
            Dim objItem As KumiItem
            ' Selects the first item whose Kumi equals Value. If no item matches, the current
            ' selection is left unchanged.
            For i = 0 To Me.Items.Count - 1
                objItem = CType(Me.Items(i), KumiItem)
                If objItem.Kumi = Value Then
                    Me.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

#End Region

#Region "★メソッド★"

    ''' <summary>
    ''' 選択肢を追加するメソッド
    ''' </summary>
    ''' <param name="strKumi">組</param>
    ''' <remarks></remarks>
    Public Sub AddKumi(ByVal strKumi As String)
        ' Items appear in the order they are added, and no check is made for duplicates. Passing
        ' an empty string adds the "全クラス" entry.
        Dim objKumiItem As New KumiItem
        objKumiItem.Kumi = strKumi
        Me.Items.Add(objKumiItem)
    End Sub

#End Region

#Region "★ListItemとなるサブクラス定義★"
    Public Class KumiItem
        Public Property Kumi As String = String.Empty
        Public Overrides Function ToString() As String
            ' Both Nothing and an empty Kumi display as the all-classes entry; any other value
            ' gets the 組 suffix, so "3" shows as "3組".
            If String.IsNullOrEmpty(Kumi) Then
                Return "全クラス"
            Else
                Return Kumi & "組"
            End If
        End Function
    End Class
#End Region

End Class

''' <summary>
''' ラベルコントロール
''' </summary>
''' <remarks></remarks>
Public Class ComHimaLabel
    Inherits System.Windows.Forms.Label

    Public Sub New()

    End Sub

    ''' <summary>
    ''' 最大幅（この値を超過する場合縮小して表示）
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValueAttribute("")> _
    Public Property MaximumWidth() As Integer = 0
    ''' <summary>
    ''' 文字超過のときサイズ拡大
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValueAttribute(False)> _
    Public Property AutoSizeEx() As Boolean = False

    ''' <summary>
    ''' 自動サイズ変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AutoSizeProc()
        ' Measures the text wrapped to the current client width and sets Height to the rounded-up
        ' result, so a measured 31.2 gives 32. Width is not changed.
        Using myGraphics As Graphics = Me.CreateGraphics()
            Dim strSize As SizeF = myGraphics.MeasureString(Me.Text, Me.Font, Me.ClientSize.Width) '文字のサイズ
            Me.Height = CInt(Math.Ceiling(strSize.Height))
        End Using
    End Sub

    ''' <summary>
    ''' ラベルのフォントを縮小するメソッド
    ''' 最大幅プロパティ（MaximumWidth）に設定したサイズを超えないようフォントサイズを縮小する
    ''' フォントスタイルは継承
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShrinkFont()

        ' A MaximumWidth of 0 means no limit, so the font is left as it is.
        If _MaximumWidth = 0 Then Exit Sub


        'フォントオブジェクト取得
        Dim objFont As Font = Me.Font
        Dim fltsize As Single = Me.Font.SizeInPoints

        Using objGrap As Graphics = Me.CreateGraphics

            ' The first pass measures with the current font. Each pass that is still too wide
            ' lowers the size by 0.5pt and keeps the family and style. For example, a 12pt text
            ' measuring 220 with a limit of 200 is tried again at 11.5, 11, and so on until it
            ' fits.
            While True
                Dim objSize As SizeF = objGrap.MeasureString(Me.Text, objFont)
                If objSize.Width <= _MaximumWidth Then
                    Exit While
                End If

                fltsize -= 0.5F
                objFont = New Font(Me.Font.FontFamily, fltsize, Me.Font.Style)

            End While

            ' Only the final font is assigned, so the label repaints once rather than on every
            ' step.
            Me.Font = objFont
        End Using

    End Sub

    ''' <summary>
    ''' ラベルのフォントを縮小するメソッド
    ''' クライアントサイズにあうようにフォントサイズを調整する
    ''' フォントスタイルは継承
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShrinkFit(ByVal prmInitSize As Single)

        ' Empty text has nothing to measure, so the font is left untouched.
        If String.IsNullOrEmpty(Me.Text) Then Exit Sub

        'フォントオブジェクト取得
        Dim fltsize As Single = prmInitSize
        ' Starts at prmInitSize rather than the current size, so the font can also grow. The
        ' two-argument Font constructor uses the regular style, while each later step takes
        ' Me.Font.Style.
        Dim objFont As New Font(Me.Font.FontFamily, fltsize)



        Using objGrap As Graphics = Me.CreateGraphics


            ' Fits the text on one line within the client width, reducing 0.5pt at a time just as
            ' ShrinkFont does.
            While True
                Dim objSize As SizeF = objGrap.MeasureString(Me.Text, objFont)
                If objSize.Width <= Me.ClientRectangle.Width Then
                    Exit While
                End If

                fltsize -= 0.5F
                objFont = New Font(Me.Font.FontFamily, fltsize, Me.Font.Style)

            End While

            Me.Font = objFont

        End Using


    End Sub
End Class

Public Class ComHimaMonthCombo
    Inherits ComHimaCombobox

    '**********************************************************
    '　☆ HimaMonthSelect（月選択コンボボックス） ☆
    '
    '　　クラスの直接の継承：ComHimaCombobox
    '**********************************************************

#Region "★コンストラクタ等★"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        'デザイン時の設定
        Me.BorderWidth = 2     'ボーダー幅
        Me.DisplayItems = 12   '表示件数
    End Sub

    ''' <summary>
    ''' SelectedIndexに対するプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedValue() As Integer
        Get
            ' Returns -1 when nothing is selected. Every item must be a MonthItem.
            Dim objMonthItem As MonthItem
            objMonthItem = CType(Me.SelectedItem, MonthItem) '選択されているListItemオブジェクト取得
            If objMonthItem Is Nothing Then
                Return -1 '未選択の場合
            End If
            Return objMonthItem.Month
        End Get
        Set(ByVal Value As Integer)
            Dim i As Integer
            Dim objMonthItem As MonthItem
            ' Selects the first item whose Month matches; no match leaves the selection as it is.
            For i = 0 To Me.Items.Count - 1
                objMonthItem = CType(Me.Items(i), MonthItem)
                If objMonthItem.Month = Value Then
                    Me.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

#End Region

#Region "★メソッド★"

    ''' <summary>
    ''' 選択肢を追加するメソッド
    ''' </summary>
    ''' <param name="intMonth">月</param>
    ''' <remarks></remarks>
    Public Sub AddMonth(ByVal intMonth As Integer)

        Dim objMonthItem As New MonthItem
        objMonthItem.Month = intMonth
        Me.Items.Add(objMonthItem)

    End Sub


#End Region

#Region "★ListItemとなるサブクラス定義★"

    Public Class MonthItem
        Public Property Month As Integer = 0
        Public Overrides Function ToString() As String
            ' StrConv with VbStrConv.Wide turns the digits full-width, so 4 shows as "４月".
            Return StrConv(Me.Month.ToString(), VbStrConv.Wide) & "月"
        End Function
    End Class

#End Region

End Class
Public Class ComHimaNendoCombo
    Inherits ComHimaCombobox

    '**********************************************************
    '　☆ HimaNendoSelect（年度選択コンボボックス） ☆
    '
    '　　クラスの直接の継承：ComHimaCombobox
    '**********************************************************

#Region "★コンストラクタ等★"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        'デザイン時の設定
        Me.BorderWidth = 2     'ボーダー幅
        Me.DisplayItems = 12   '表示件数
    End Sub

    ''' <summary>
    ''' SelectedIndexに対するプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedValue() As Integer
        Get
            ' Returns -1 when nothing is selected. Every item must be a NendoItem.
            Dim objNendoItem As NendoItem
            objNendoItem = CType(Me.SelectedItem, NendoItem) '選択されているListItemオブジェクト取得
            If objNendoItem Is Nothing Then
                Return -1 '未選択の場合
            End If
            Return objNendoItem.Nendo
        End Get
        Set(ByVal Value As Integer)
            Dim i As Integer
            Dim objNendoItem As NendoItem
            ' Selects the first item with an equal Nendo; no match keeps the current selection.
            For i = 0 To Me.Items.Count - 1
                objNendoItem = CType(Me.Items(i), NendoItem)
                If objNendoItem.Nendo = Value Then
                    Me.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

#End Region

#Region "★プロパティ★"

    ''' <summary>
    ''' 入学年度表記を行うかどうか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValueAttribute(False)> _
    Public Property 入学年度() As Boolean
        Get
            ' Read by AddNendo at the moment each item is added. Changing it later does not
            ' relabel items already in the list.
            Return _NyuugakuNendo
        End Get
        Set(ByVal value As Boolean)
            _NyuugakuNendo = value
        End Set
    End Property
    Private _NyuugakuNendo As Boolean = False

    ''' <summary>
    ''' 昇順 is 0 and 降順 is 1. Normal is an alias with the same value as 降順, not a third order.
    ''' </summary>
    Public Enum 年度並び順
        昇順
        降順
        ' Names the screens use for the same kinds.
        Normal = 降順
    End Enum

    ''' <summary>
    ''' 並び順
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValueAttribute(GetType(年度並び順), "降順")> _
    Public Property 並び順 As 年度並び順
        Get
            Return _SortType
        End Get
        Set(ByVal value As 年度並び順)
            _SortType = value
        End Set
    End Property
    Private _SortType As 年度並び順 = 年度並び順.降順


#End Region

#Region "★メソッド★"

    ''' <summary>
    ''' 選択肢を追加するメソッド
    ''' </summary>
    ''' <param name="intNendo">年度</param>
    ''' <remarks></remarks>
    Public Sub AddNendo(ByVal intNendo As Integer)

        ' Copies the current 入学年度 flag into the item, so items added before and after a change can
        ' show different suffixes.
        Dim objNendoItem As New NendoItem
        objNendoItem.Nendo = intNendo
        objNendoItem.NyuugakuNendo = Me._NyuugakuNendo
        Me.Items.Add(objNendoItem)

    End Sub

#End Region

#Region "★ListItemとなるサブクラス定義★"

    Public Class NendoItem
        Public Property Nendo As Integer = 0
        Public Property NyuugakuNendo As Boolean = False
        Public Overrides Function ToString() As String
            ' For 2020, shows "2020年度入学" when the flag is set and "2020年度" otherwise.
            If NyuugakuNendo Then
                Return Nendo.ToString() & "年度入学"
            Else
                Return Nendo.ToString() & "年度"
            End If
        End Function

    End Class

#End Region

End Class

#Region "ComHimaNenCombo（年選択コンボボックス）"

Public Class ComHimaNenCombo
    Inherits ComHimaCombobox


    '**********************************************************
    '　☆ ComHimaNenCombo（年選択コンボボックス） ☆
    '
    '　　クラスの直接の継承：ComHimaCombobox
    '**********************************************************

#Region "★コンストラクタ等★"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        'デザイン時の設定
        Me.BorderWidth = 2     'ボーダー幅
        Me.DisplayItems = 12   '表示件数
    End Sub

    ''' <summary>
    ''' SelectedIndexに対するプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedValue() As Integer
        Get
            ' Returns -1 when nothing is selected, which is the same value the "全学年" item holds.
            ' Every item must be a NenItem.
            Dim obj As NenItem
            obj = CType(Me.SelectedItem, NenItem) '選択されているListItemオブジェクト取得
            If obj Is Nothing Then
                Return -1 '未選択の場合
            End If
            Return obj.Nen
        End Get
        Set(ByVal Value As Integer)
            Dim i As Integer
            Dim obj As NenItem
            ' Selects the first matching item; with no match the selection stays unchanged.
            For i = 0 To Me.Items.Count - 1
                obj = CType(Me.Items(i), NenItem)
                If obj.Nen = Value Then
                    Me.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

#End Region

#Region "★メソッド★"

    ''' <summary>
    ''' 選択肢を追加するメソッド
    ''' </summary>
    ''' <param name="intNen">年</param>
    ''' <remarks></remarks>
    Public Sub AddNen(ByVal intNen As Integer)

        Dim obj As New NenItem
        obj.Nen = intNen
        Me.Items.Add(obj)

    End Sub

#End Region

#Region "★ListItemとなるサブクラス定義★"
    Public Class NenItem
        Public Property Nen As Integer = 0
        Public Overrides Function ToString() As String
            ' -1 is the value that shows as "全学年"; any other number shows with the 年 suffix.
            If Nen = -1 Then
                Return "全学年"
            Else
                Return Nen.ToString() & "年"
            End If
        End Function
    End Class

#End Region

End Class

#End Region

''' <summary>
''' パネルコントロール（配置したピクチャを背景画像に重ねて描画）
''' </summary>
''' <remarks></remarks>
Public Class ComHimaPanel
    Inherits System.Windows.Forms.Panel

    ''' <summary>
    ''' Holds the background, either a resource image or a transparent bitmap, with all fixed
    ''' pictures already drawn on it. It is rebuilt whenever it is set to Nothing.
    ''' </summary>
    Private _BaseImage As Bitmap = Nothing
    ''' <summary>
    ''' The bitmap actually painted: a copy of _BaseImage with the non-fixed pictures drawn on top.
    ''' </summary>
    Private _DrawImage As Bitmap = Nothing
    ''' <summary>
    ''' Filled once by FindPictures in back-to-front order; later calls reuse the same list.
    ''' </summary>
    Private _Pictures As List(Of Control) = Nothing
    ''' <summary>
    ''' Set to True as soon as any non-fixed picture is seen. Nothing in this class sets it back to
    ''' False.
    ''' </summary>
    Private _NoFixPicture As Boolean = False
    Private _ImageName As String = ""

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Me.BackColor = Color.Transparent
        ' Double buffering avoids flicker when whole bitmaps are repainted.
        Me.DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' 背景画像のリソース名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValueAttribute("")> _
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(ByVal value As String)
            ' Assigning Size raises OnSizeChanged when the size actually changes. At runtime that
            ' disposes the base image just built and rebuilds it through OverrapPicture.
            _ImageName = value
            CreateImage()
            Me.Size = _BaseImage.Size
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 描画処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Paints only the cached bitmaps and never calls the base paint, preferring _DrawImage
        ' when it exists.
        If Not Me.Visible Then Exit Sub

        If _DrawImage IsNot Nothing Then
            e.Graphics.DrawImage(_DrawImage, 0, 0)
        ElseIf _BaseImage IsNot Nothing Then
            e.Graphics.DrawImage(_BaseImage, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' 背景画像を作成し、固定ピクチャを描き込む
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateImage()
        ' Any previous base bitmap is released before it is replaced.
        If _BaseImage IsNot Nothing Then _BaseImage.Dispose()

        If Not String.IsNullOrEmpty(_ImageName) Then
            ' The resource image is copied into a new Bitmap, so the panel owns and can dispose
            ' its own instance.
            _BaseImage = New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName, My.Resources.Culture), Bitmap))
        Else
            ' With no resource name, a bitmap the size of the client area is filled black and then
            ' made transparent. The result is an empty, fully transparent background.
            _BaseImage = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)
            Using objGrap As Graphics = Graphics.FromImage(_BaseImage)
                objGrap.FillRectangle(Brushes.Black, Me.ClientRectangle)
            End Using
            _BaseImage.MakeTransparent(Color.Black)
        End If

        If _Pictures IsNot Nothing Then
            Using objGrap As Graphics = Graphics.FromImage(_BaseImage)
                ' The list only ever holds ComHimaPicture controls, so the cast holds. Fixed
                ' pictures are scaled to their Size at their Location, and later ones in the list
                ' are drawn over earlier ones.
                For Each objControl As Control In _Pictures
                    Dim objPicture As ComHimaPicture = CType(objControl, ComHimaPicture)
                    If objPicture.DrawImage IsNot Nothing AndAlso objPicture.イメージ固定 Then
                        objGrap.DrawImage(objPicture.DrawImage, objPicture.Location.X, objPicture.Location.Y, objPicture.Size.Width, objPicture.Size.Height)
                    End If
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' サイズ変更時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' At runtime the background must match the new size, so it is thrown away and rebuilt
        ' together with the composite.
        If Not Me.DesignMode Then
            If _BaseImage IsNot Nothing Then
                _BaseImage.Dispose()
                _BaseImage = Nothing
            End If
            OverrapPicture()
        End If
    End Sub

    ''' <summary>
    ''' 配置されたピクチャを取得し、表示順に並べ替える
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FindPictures()
        _Pictures = New List(Of Control)

        ' Visible pictures are collected and then hidden, so only the panel's own painting shows
        ' them. Hidden pictures are not drawn, but a non-fixed one still sets _NoFixPicture.
        For Each objControl As Control In Me.Controls
            If TypeOf objControl Is ComHimaPicture Then
                If objControl.Visible Then
                    _Pictures.Add(objControl)
                    objControl.Visible = False
                End If
                Dim objPicture As ComHimaPicture = CType(objControl, ComHimaPicture)
                If Not objPicture.イメージ固定 Then _NoFixPicture = True
            End If
        Next

        Dim i As Integer
        Dim j As Integer
        Dim objControl1 As Control
        Dim objControl2 As Control
        ' Swaps whenever an earlier entry has a smaller child index, which orders the list by
        ' descending child index. Index 0 is the front of the z-order, so indices 0, 2, 1 become
        ' 2, 1, 0, and the frontmost picture is drawn last.
        For i = 0 To _Pictures.Count - 2
            For j = i + 1 To _Pictures.Count - 1
                objControl1 = _Pictures(i)
                objControl2 = _Pictures(j)
                If Me.Controls.GetChildIndex(objControl1) < Me.Controls.GetChildIndex(objControl2) Then
                    _Pictures(i) = objControl2
                    _Pictures(j) = objControl1
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' 背景画像にピクチャを重ねて描画イメージを作成する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OverrapPicture()
        ' On the first call the pictures are collected and any existing base is dropped, so that
        ' CreateImage can bake the fixed ones into it.
        If _Pictures Is Nothing Then
            FindPictures()
            If _BaseImage IsNot Nothing Then
                _BaseImage.Dispose()
                _BaseImage = Nothing
            End If
        End If

        ' Checks the flags again, so a picture switched to non-fixed after it was collected is
        ' still drawn on every call.
        For Each objControl As Control In _Pictures
            Dim objPicture As ComHimaPicture = CType(objControl, ComHimaPicture)
            If Not objPicture.イメージ固定 Then
                _NoFixPicture = True
                Exit For
            End If
        Next

        If _BaseImage Is Nothing Then CreateImage()

        ' With only fixed pictures the composite is a copy of the base, made once and kept while
        ' it exists.
        If Not _NoFixPicture Then
            If _DrawImage Is Nothing Then _DrawImage = New Bitmap(_BaseImage)
        Else
            If _DrawImage IsNot Nothing Then _DrawImage.Dispose()
            ' The composite is always rebuilt from the base, so non-fixed pictures that have moved
            ' are not left behind at their old place. They are drawn at their natural size, unlike
            ' fixed ones, which are scaled.
            _DrawImage = New Bitmap(_BaseImage)
            Using objGrap As Graphics = Graphics.FromImage(_DrawImage)
                For Each objControl As Control In _Pictures
                    Dim objPicture As ComHimaPicture = CType(objControl, ComHimaPicture)
                    If objPicture.DrawImage IsNot Nothing AndAlso Not objPicture.イメージ固定 Then
                        objGrap.DrawImage(objPicture.DrawImage, objPicture.Location.X, objPicture.Location.Y)
                    End If
                Next
            End Using
        End If

        ' Callers can run this after moving or changing a non-fixed picture to refresh the panel.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' 破棄処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The panel owns both bitmaps, so it releases them before the base disposal.
        If _BaseImage IsNot Nothing Then _BaseImage.Dispose()
        If _DrawImage IsNot Nothing Then _DrawImage.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
