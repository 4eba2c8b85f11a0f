' Shows a dialog that adds or edits one TC_BUNREI text record in one of two modes. In the combo
' mode, three cascading combos choose the key values. In the fixed mode, the key is komoku 99 with
' the global G_Nen and G_SubjectCd. Each AddNewBunrei overload fills the P_ properties and then
' shows the dialog modally, so Form_Load and OnOkButton read whatever those properties hold.
' Editing uses the caller-supplied P_BUNREI when P_ADDNEW is False.
Imports ComTeacher
Imports ComTangen

Public Class ComBunreiAdd
    Inherits ComControl.ComHimaSubFormA
    ''' <summary>
    ''' 単元文例集マスタリスト
    ''' </summary>
    Public Property L_FX_DBUNREI_KOMOKU As LIST_FX_DBUNREI_KOMOKU
    ''' <summary>
    ''' These two lists are loaded together with the komoku list in Form_Load, and only when that
    ''' list is Nothing, so a caller can preassign all three to skip the database read.
    ''' </summary>
    Public Property L_FX_DBUNREI_NEN As LIST_FX_DBUNREI_NEN
    Public Property L_FX_DBUNREI_POINT As LIST_FX_DBUNREI_POINT
    ''' <summary>
    ''' 新規追加するかどうか
    ''' </summary>
    Public Property P_ADDNEW As Boolean = True
    ''' <summary>
    ''' These hold the initial combo selections in combo mode, and the saved key values in fixed
    ''' mode.
    ''' </summary>
    Public Property P_KOMOKU As Integer
    Public Property P_NEN As Integer
    Public Property P_POINT As Integer
    Public Property P_TEXT As String
    Public Property P_BUNREI As TC_BUNREI
    Public Property P_TANGEN As Boolean
    ''' <summary>
    ''' 通表文例登録モードを指定
    ''' </summary>
    Public Sub AddNewBunrei(ByVal frmObj As Form, ByVal prmKomokuId As Integer, ByVal prmPoint As Integer, ByVal strText As String)
        P_ADDNEW = True
        P_KOMOKU = prmKomokuId
        P_NEN = ComShare.GL.clsGlobal.G_Nen
        P_POINT = prmPoint
        P_TEXT = strText
        P_TANGEN = False
        Me.ShowDialog(frmObj)
    End Sub
    ''' <summary>
    ''' 単元文例登録モードを指定
    ''' </summary>
    Public Sub AddNewBunrei(ByVal frmObj As Form, ByVal strText As String)
        P_ADDNEW = True
        ' In fixed mode, komoku is always 99 and P_POINT carries the subject code rather than a
        ' combo point.
        P_KOMOKU = 99
        P_NEN = ComShare.GL.clsGlobal.G_Nen
        P_POINT = ComShare.GL.clsGlobal.G_SubjectCd
        P_TEXT = strText
        P_TANGEN = True
        Me.ShowDialog(frmObj)
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If P_TANGEN = False Then
            If L_FX_DBUNREI_KOMOKU Is Nothing Then
                Dim db As New ComLib.DB.clsDB
                db.Connect(ComShare.GL.Path.P_FixPass, False)
                Try
                    L_FX_DBUNREI_KOMOKU = New LIST_FX_DBUNREI_KOMOKU(db)
                    L_FX_DBUNREI_NEN = New LIST_FX_DBUNREI_NEN(db)
                    L_FX_DBUNREI_POINT = New LIST_FX_DBUNREI_POINT(db)
                Catch ex As Exception
                    Throw
                Finally
                    db.DisConnect(True)
                End Try
            End If
            'コンボ初期化
            cmbKomoku.Initialize(L_FX_DBUNREI_KOMOKU, False)
            cmbKomoku.ItemSelect(P_KOMOKU)
            ' The order matters because the combos cascade: nen is built from the chosen komoku,
            ' and point from both komoku and nen.
            cmbNen.Initialize(L_FX_DBUNREI_NEN, P_KOMOKU)
            cmbNen.ItemSelect(P_NEN)
            cmbPoint.Initialize(L_FX_DBUNREI_POINT, P_KOMOKU, P_NEN)
            cmbPoint.ItemSelect(P_POINT)
        Else
            pnlAttr.Visible = False
            ' Hiding the attribute panel moves the text panel up to its place and shrinks the form
            ' by the same amount. For example, with pnlAttr.Top 40 and pnlTest.Top 120, delta is
            ' -80, so the form loses 80 pixels and pnlTest.Top becomes 40.
            Dim delta As Integer = pnlAttr.Top - pnlTest.Top
            Me.Height = Me.Height + delta
            pnlTest.Top = pnlTest.Top + delta
        End If
        txtBunrei.Text = P_TEXT
        If P_ADDNEW Then
            Me.TitleString = "文例集　登録"
        Else
            Me.TitleString = "文例集　編集"
        End If
    End Sub
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        txtBunrei.Focus()
    End Sub
    ''' <summary>
    ''' Returns False without writing when the text is empty or already exists for the same key.
    ''' Returns True only after a commit.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        '入力チェック
        If String.IsNullOrEmpty(txtBunrei.Text) Then
            ComShare.MS.clsMsg.ShowMessage(Me, 0, "文例")
            txtBunrei.Focus()
            Return False
        End If

        Dim db As New ComLib.DB.clsDB
        '重複データがないかを確認する。
        ' あった場合にはメッセージを表示し、登録はスキップする。
        Try
            db.Connect()
            If P_TANGEN = False Then
                ' The duplicate check uses the same four key values that the insert or update
                ' below will store.
                If LIST_TC_BUNREI.DuplicateCheck(db, Me.cmbKomoku.SelectedKomoku.KomokuId, Me.cmbNen.SelectedNen.NEN, Me.cmbPoint.SelectedPoint.Point, Me.txtBunrei.Text) Then
                    ComShare.MS.clsMsg.ShowMessage(Me, 42)
                    Return False
                End If
            Else
                If LIST_TC_BUNREI.DuplicateCheck(db, 99, ComShare.GL.clsGlobal.G_Nen, ComShare.GL.clsGlobal.G_SubjectCd, Me.txtBunrei.Text) Then
                    ComShare.MS.clsMsg.ShowMessage(Me, 42)
                    Return False
                End If
            End If
            ' The transaction begins only after the duplicate check, so the check itself runs
            ' outside it.
            db.BeginTransaction()
            If P_ADDNEW Then
                If P_TANGEN = False Then
                    Dim mem As New TC_BUNREI
                    mem.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                    ' The next Id is taken inside the open transaction, just before the insert.
                    mem.Id = LIST_TC_BUNREI.GetNextId(db)
                    mem.KomokuId = cmbKomoku.SelectedKomoku().KomokuId
                    mem.NEN = cmbNen.SelectedNen.NEN
                    mem.Point = cmbPoint.SelectedPoint.Point
                    mem.Bunrei = txtBunrei.Text
                    mem.InsertData(db)
                Else
                    Dim mem As New TC_BUNREI
                    mem.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                    mem.Id = LIST_TC_BUNREI.GetNextId(db)
                    mem.KomokuId = 99
                    mem.NEN = ComShare.GL.clsGlobal.G_Nen
                    mem.Point = ComShare.GL.clsGlobal.G_SubjectCd
                    mem.Bunrei = txtBunrei.Text
                    mem.InsertData(db)
                End If
            Else
                If P_TANGEN = False Then
                    P_BUNREI.KomokuId = cmbKomoku.SelectedKomoku().KomokuId
                    P_BUNREI.NEN = cmbNen.SelectedNen.NEN
                    P_BUNREI.Point = cmbPoint.SelectedPoint.Point
                    P_BUNREI.Bunrei = txtBunrei.Text
                    P_BUNREI.UpdateData(db)
                Else
                    ' In fixed mode, an edit changes only the text and keeps the record's existing
                    ' key values.
                    P_BUNREI.Bunrei = txtBunrei.Text
                    P_BUNREI.UpdateData(db)
                End If
            End If
            db.Commit()
            If P_ADDNEW Then
                ComShare.MS.clsMsg.ShowMessage(Me, 93, "登録")
            Else
                ComShare.MS.clsMsg.ShowMessage(Me, 93, "編集")
            End If
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            ' DisConnect runs on every exit path, including the early duplicate returns.
            db.DisConnect(True)
        End Try

        Return True
    End Function
End Class
