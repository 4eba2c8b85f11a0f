' Fills a combo box with SY_GAKI items and keeps the shared global G_Gaki in step with the
' selection. Each Initialize clears the items and adds entries from L_SY_GAKI.FindList for one
' Gakisei value. It may then append made-up entries, and it remembers the entry whose Gaki equals
' the current G_Gaki. Afterwards that entry, or else the first item, is selected and G_Gaki is
' rewritten from SelectedValue; an empty list leaves nothing selected and sets G_Gaki to -1. The
' shorter overloads forward to the seven-argument one with False or Nothing for the extra
' arguments.
Imports ComShare.GL.clsGlobal

''' <summary>
''' 学期コンボボックス
''' </summary>
''' <remarks>
''' 学期を選択する
''' </remarks>
Public Class ComHimaGakiCombo

    Inherits ComHimaCombobox

#Region "プロパティ"

    ''' <summary>
    ''' Hides the base SelectedValue with the Gaki of the selected item, or -1 when nothing is
    ''' selected; both accessors cast items to SY_GAKI.
    ''' </summary>
    Public Shadows Property SelectedValue As Integer
        Get
            Dim stGaki As TaldeLix.SY_GAKI = CType(MyBase.SelectedItem, TaldeLix.SY_GAKI)
            If stGaki Is Nothing Then
                Return -1
            End If
            Return stGaki.Gaki
        End Get
        Set(value As Integer)
            ' Selects the first item whose Gaki matches and copies the value to G_Gaki; a value
            ' that matches nothing leaves both the selection and G_Gaki unchanged.
            For i = 0 To Items.Count - 1
                Dim stGaki As TaldeLix.SY_GAKI = CType(Items(i), TaldeLix.SY_GAKI)
                If stGaki.Gaki = value Then
                    MyBase.SelectedIndex = i
                    'グローバル変数セット
                    G_Gaki = value
                    Exit Property
                End If
            Next
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        MyBase.New()

        '基本サイズ設定
        Me.BorderWidth = 2
        Me.DisplayItems = 6

    End Sub
#End Region

#Region "イニシャライズ"

    Public Overloads Sub Initialize(ByVal prmTC As ComTeacher.TC _
                                    , ByVal prmNenkan As Boolean _
                                    , ByVal prmSogo As Boolean _
                                    , ByVal prmSentaku As Boolean)
        ' Passes prmSyuuan as False, so only the first branch of the full overload runs.
        Me.Initialize(prmTC, prmNenkan, prmSogo, prmSentaku, False, Nothing)
    End Sub

    Public Overloads Sub Initialize(ByVal prmTC As ComTeacher.TC _
                                    , ByVal prmNenkan As Boolean _
                                    , ByVal prmSogo As Boolean _
                                    , ByVal prmSentaku As Boolean _
                                    , ByVal prmSyuuan As Boolean _
                                    , ByVal prmTC_PERIOD As ComTeacher.LIST_TC_PERIOD)

        Me.Initialize(prmTC, prmNenkan, prmSogo, prmSentaku, prmSyuuan, prmTC_PERIOD, False)
    End Sub

    Public Overloads Sub Initialize(ByVal prmTC As ComTeacher.TC _
                                    , ByVal prmNenkan As Boolean _
                                    , ByVal prmSogo As Boolean _
                                    , ByVal prmSentaku As Boolean _
                                    , ByVal prmSyuuan As Boolean _
                                    , ByVal prmTC_PERIOD As ComTeacher.LIST_TC_PERIOD _
                                    , ByVal prmGakiNow As Boolean)
        ' SelectGaki ends up as the last added entry matching G_Gaki, so when several entries
        ' share a Gaki the later one wins.
        Dim SelectGaki As TaldeLix.SY_GAKI = Nothing
        Me.Items.Clear()
        If prmSyuuan = False Then
            '集計時
            For Each Item In prmTC.SY.L_SY_GAKI.FindList(prmTC.D_TC_INFO.Gakisei)
                ' With prmGakiNow, only list items whose Gaki equals G_Gaki are added; if none
                ' match, the list adds nothing here.
                If prmGakiNow = True Then
                    '学年末と履歴ありの場合
                    If G_Gaki <> Item.Gaki Then
                        Continue For
                    End If
                End If
                If G_Gaki = Item.Gaki Then
                    SelectGaki = Item
                End If
                Me.Items.Add(Item)
            Next
            If prmGakiNow = True Then
                '学年末かつ履歴ありの場合
                If G_Gaki = 9 Then
                    Dim st_sy_gaki_nen As New TaldeLix.SY_GAKI
                    st_sy_gaki_nen.Gaki = 9
                    st_sy_gaki_nen.NmGaki = "年　間"
                    Me.Items.Add(st_sy_gaki_nen)
                End If
            End If
            If prmNenkan Then
                Dim st_sy_gaki_nen As New TaldeLix.SY_GAKI
                st_sy_gaki_nen.Gaki = 9
                st_sy_gaki_nen.NmGaki = "年　間"
                Me.Items.Add(st_sy_gaki_nen)
                If G_Gaki = st_sy_gaki_nen.Gaki Then
                    SelectGaki = st_sy_gaki_nen
                End If
            End If
            If prmSogo Then
                Dim st_sy_gaki_sogo As New TaldeLix.SY_GAKI
                st_sy_gaki_sogo.Gaki = 9
                st_sy_gaki_sogo.NmGaki = "総　合"
                Me.Items.Add(st_sy_gaki_sogo)
                If G_Gaki = st_sy_gaki_sogo.Gaki Then
                    SelectGaki = st_sy_gaki_sogo
                End If
            End If
            ' This entry uses Gaki 0; because it is added last, it takes the selection from any
            ' earlier Gaki 0 item when G_Gaki is 0.
            If prmSentaku Then
                Dim st_sy_gaki_sentaku As New TaldeLix.SY_GAKI
                st_sy_gaki_sentaku.Gaki = 0
                st_sy_gaki_sentaku.NmGaki = "選択単元"
                Me.Items.Add(st_sy_gaki_sentaku)
                If G_Gaki = st_sy_gaki_sentaku.Gaki Then
                    SelectGaki = st_sy_gaki_sentaku
                End If
            End If

            ' G_Gaki is read back from the selection, so a G_Gaki that matched no entry becomes
            ' the first item's Gaki.
            If Me.Items.Count > 0 Then
                If Not (SelectGaki Is Nothing) Then
                    MyBase.SelectedItem = SelectGaki
                Else
                    MyBase.SelectedIndex = 0
                End If

                'グローバル変数セット
                G_Gaki = SelectedValue
            Else
                MyBase.SelectedIndex = -1

                'グローバル変数セット
                G_Gaki = -1
            End If
        Else
            ' A missing period object or an empty TeacherId uses the teacher's own Gakisei;
            ' otherwise the period's Gakisei picks which list is loaded.
            If prmTC_PERIOD Is Nothing OrElse String.IsNullOrEmpty(prmTC_PERIOD.FindData.TeacherId) Then
                '通常時
                For Each Item As TaldeLix.SY_GAKI In prmTC.SY.L_SY_GAKI.FindList(prmTC.D_TC_INFO.Gakisei)
                    If G_Gaki = Item.Gaki Then
                        SelectGaki = Item
                    End If
                    Me.Items.Add(Item)
                Next
            Else
                ' Period Gakisei 0 loads the _2学期制 list when the teacher's Gakisei is 2 and the
                ' _3学期制 list otherwise; 1 loads the _前期授業を表す学期 list; any other value adds no list
                ' items.
                Select Case prmTC_PERIOD.FindData.Gakisei
                    Case 0
                        If prmTC.D_TC_INFO.Gakisei = 2 Then

                            For Each Item As TaldeLix.SY_GAKI In prmTC.SY.L_SY_GAKI.FindList(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制._2学期制)))
                                If G_Gaki = Item.Gaki Then
                                    SelectGaki = Item
                                End If
                                Me.Items.Add(Item)
                            Next
                        Else
                            For Each Item As TaldeLix.SY_GAKI In prmTC.SY.L_SY_GAKI.FindList(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制._3学期制)))
                                If G_Gaki = Item.Gaki Then
                                    SelectGaki = Item
                                End If
                                Me.Items.Add(Item)
                            Next
                        End If
                    Case 1
                        For Each Item As TaldeLix.SY_GAKI In prmTC.SY.L_SY_GAKI.FindList(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制._前期授業を表す学期)))
                            If G_Gaki = Item.Gaki Then
                                SelectGaki = Item
                            End If
                            Me.Items.Add(Item)
                        Next
                End Select
            End If


            If prmNenkan Then
                Dim st_sy_gaki_nen As New TaldeLix.SY_GAKI
                st_sy_gaki_nen.Gaki = 9
                st_sy_gaki_nen.NmGaki = "年　間"
                Me.Items.Add(st_sy_gaki_nen)
                If G_Gaki = st_sy_gaki_nen.Gaki Then
                    SelectGaki = st_sy_gaki_nen
                End If
            End If

            If Me.Items.Count > 0 Then
                If Not (SelectGaki Is Nothing) Then
                    MyBase.SelectedItem = SelectGaki
                Else
                    MyBase.SelectedIndex = 0
                End If

                'グローバル変数セット
                G_Gaki = SelectedValue
            Else
                MyBase.SelectedIndex = -1

                'グローバル変数セット
                G_Gaki = -1
            End If
        End If
    End Sub

    Public Overloads Sub Initialize(ByVal prmSY As TaldeLix.SY _
                                    , ByVal prmGakisei As Integer _
                                    , ByVal prmNenkan As Boolean)
        Dim SelectGaki As TaldeLix.SY_GAKI = Nothing
        Me.Items.Clear()
        For Each Item As TaldeLix.SY_GAKI In prmSY.L_SY_GAKI.FindList(prmGakisei)
            If G_Gaki = Item.Gaki Then
                SelectGaki = Item
            End If
            Me.Items.Add(Item)
        Next

        If prmNenkan Then
            Dim st_sy_gaki_nen As New TaldeLix.SY_GAKI
            st_sy_gaki_nen.Gaki = 9
            st_sy_gaki_nen.NmGaki = "年　間"
            Me.Items.Add(st_sy_gaki_nen)
            If G_Gaki = st_sy_gaki_nen.Gaki Then
                SelectGaki = st_sy_gaki_nen
            End If
        End If

        If Me.Items.Count > 0 Then
            If Not (SelectGaki Is Nothing) Then
                MyBase.SelectedItem = SelectGaki
            Else
                MyBase.SelectedIndex = 0
            End If

            'グローバル変数セット
            G_Gaki = SelectedValue
        Else
            MyBase.SelectedIndex = -1

            'グローバル変数セット
            G_Gaki = -1
        End If
    End Sub

#End Region


End Class
