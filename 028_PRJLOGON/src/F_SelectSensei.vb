' Lets the user pick a teacher from a list filtered by three check boxes, shown ten to a page, and
' hands the chosen login back through P_LOGIN with a DialogResult of OK. SenseiSet rebuilds the
' filtered list and resets the page start, and SenseiDisplay fills the buttons for the page that
' starts at _Index. L_TC_INFO must be set before the form loads, because both methods look
' teachers up in it.
Option Explicit On

Imports ComControl.ComHimaButton
Imports TaldeLix

Public Class F_SelectSensei
#Region "定数"
    Private Const SenseiInPage As Integer = 10 '1ページに表示する先生の数
#End Region

#Region "プロパティ"
    Public Property P_LOGIN As TaldeLix.SY_LOGIN = Nothing
    Public Property L_TC_INFO As ComTeacher.LIST_TC_INFO = Nothing
#End Region

#Region "変数"
    Private _L_SENSEI As New List(Of TaldeLix.SY_LOGIN)
    ''' <summary>
    ''' List position of the first teacher on the current page; it is reset to 0 and moves only in
    ''' steps of SenseiInPage, so it stays 0, 10, 20 and so on.
    ''' </summary>
    Private _Index As Integer = 0
    Private _Buttons As New List(Of ComControl.ComHimaSensei)
#End Region

#Region "初期処理"
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '処理用にボタンをリストにしておく
        _Buttons.Add(btnSensei1)
        _Buttons.Add(btnSensei2)
        _Buttons.Add(btnSensei3)
        _Buttons.Add(btnSensei4)
        _Buttons.Add(btnSensei5)
        _Buttons.Add(btnSensei6)
        _Buttons.Add(btnSensei7)
        _Buttons.Add(btnSensei8)
        _Buttons.Add(btnSensei9)
        _Buttons.Add(btnSensei10)

        '表示する先生を整理
        SenseiSet()

        '先生を表示する
        SenseiDisplay()

        ' The handlers are attached after the first SenseiSet and SenseiDisplay, so the initial
        ' check states are applied once by the explicit calls and only later user changes trigger
        ' a rebuild.
        With Me
            AddHandler .chkZenko.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged '全校
            AddHandler .chkGakyu.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged '学級担任
            AddHandler .chkSenka.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged '専科
        End With

        For i As Integer = 0 To _Buttons.Count - 1
            AddHandler _Buttons(i).Click, AddressOf Sensei_Click
        Next
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' Any filter change rebuilds the list and returns to the first page, because SenseiSet sets
    ''' _Index back to 0.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        '表示する先生を整理
        SenseiSet()

        '先生を表示する
        SenseiDisplay()
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        _Index += SenseiInPage

        '先生を表示する
        SenseiDisplay()
    End Sub
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        _Index -= SenseiInPage

        '先生を表示する
        SenseiDisplay()
    End Sub


    Private Sub Sensei_Click(ByVal sender As Object, ByVal e As EventArgs)
        '選択された先生を返す
        P_LOGIN = CType(sender.Tag, TaldeLix.SY_LOGIN)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closing with Cancel tells the caller that no teacher was chosen.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "関数"
    ''' <summary>
    ''' 表示する先生の選択
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SenseiSet()
        ' Teachers are added in the order all-school, homeroom, specialist; a teacher in more than
        ' one list keeps its first position.
        _L_SENSEI.Clear()

        '全校管理
        If chkZenko.Checked = True Then
            For Each classData As TaldeLix.SY_LOGIN In ComDB.DBGlobal.G_SY.L_SY_LOGIN.LIST_ALL
                SenseiAdd(classData)
            Next
        End If

        '学級担任
        If chkGakyu.Checked = True Then
            For Each classData As TaldeLix.SY_LOGIN In ComDB.DBGlobal.G_SY.L_SY_LOGIN.LIST_TAN
                SenseiAdd(classData)
            Next
        End If

        '専科
        If chkSenka.Checked = True Then
            For Each classData As TaldeLix.SY_LOGIN In ComDB.DBGlobal.G_SY.L_SY_LOGIN.LIST_SENKA
                SenseiAdd(classData)
            Next
        End If

        _Index = 0
    End Sub

    ''' <summary>
    ''' 先生の表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SenseiDisplay()
        ComDB.DBGlobal.G_DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)

        ' With 23 teachers on the page starting at 20, this is Min(10, 3) = 3, so buttons 3 to 9
        ' are hidden below. With no teachers it is 0, and every button is hidden.
        Dim lastSenseiNum As Integer = Math.Min(SenseiInPage, _L_SENSEI.Count - _Index) '絞込み後の先生の数（最後のページは表示数が異なる為）

        '使用しない先生ボタンを非表示にする
        For i As Integer = 9 To lastSenseiNum Step -1
            _Buttons(i).Visible = False
        Next

        For i As Integer = _Index To _Index + (SenseiInPage - 1)
            If i > _L_SENSEI.Count - 1 Then
                Exit For
            End If

            Dim tcData As ComTeacher.TC_INFO = L_TC_INFO.FindData(_L_SENSEI(i).TeacherId)
            If String.IsNullOrEmpty(tcData.Icon) = True Then
                _Buttons(i - _Index).IconImage = String.Empty
            Else
                ' An icon is used only if its file exists under the icon folder; otherwise the
                ' button shows no image.
                If System.IO.File.Exists(System.IO.Path.Combine(ComShare.GL.Path.P_IconPass, tcData.Icon)) = True Then
                    _Buttons(i - _Index).IconImage = System.IO.Path.Combine(ComShare.GL.Path.P_IconPass, tcData.Icon)
                Else
                    _Buttons(i - _Index).IconImage = String.Empty
                End If
            End If
            _Buttons(i - _Index).アイコン表示 = True

            '表示
            _Buttons(i - _Index).Visible = True

            '先生名を表示
            _Buttons(i - _Index).Caption = tcData.TeacherNm
            _Buttons(i - _Index).Tag = _L_SENSEI(i)
            ' SetClassName receives the open database, which is why SenseiDisplay connects at its
            ' start and disconnects only after the loop.
            Call SetClassName(ComDB.DBGlobal.G_DB, tcData, ComDB.DBGlobal.G_SY, _Buttons(i - _Index), False)
        Next

        '★前へボタンの表示制御（初期値は表示）
        If _Index = 0 Then
            btnPrev.Visible = False
        Else
            btnPrev.Visible = True
        End If

        '★後へボタンの表示制御（初期値は表示）
        If _Index + lastSenseiNum >= _L_SENSEI.Count Then
            btnNext.Visible = False
        Else
            btnNext.Visible = True
        End If

        ComDB.DBGlobal.G_DB.DisConnect(True)
    End Sub


    Private Sub SenseiAdd(ByVal prmSY_LOGIN As TaldeLix.SY_LOGIN)

        '重複する先生は追加しない
        For i As Integer = 0 To _L_SENSEI.Count - 1
            ' Teachers are matched by TeacherId, so the same teacher coming from a second list is
            ' ignored.
            If _L_SENSEI(i).TeacherId = prmSY_LOGIN.TeacherId Then
                Exit Sub
            End If
        Next

        Dim data As ComTeacher.TC_INFO = L_TC_INFO.FindData(prmSY_LOGIN.TeacherId)

        '存在しない先生は追加しない
        If String.IsNullOrEmpty(data.TeacherId) = True Then
            Exit Sub
        End If

        _L_SENSEI.Add(prmSY_LOGIN)
    End Sub
#End Region

End Class
