Public Class ComHimaSyuuanClassCombo
    Inherits ComHimaCombobox
    'コンボボックス内アイテムクラス

    ''' <summary>
    ''' 週案用クラスコンボボックスアイテムクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ClassComboItem
        ''' <summary>
        ''' P_CLASS is set on every row. P_JIDO is Nothing on a plain class row and set on a unit
        ''' row that sits under that class.
        ''' </summary>
        Public Property P_CLASS As ComTeacher.TC_CLASS = Nothing
        Public Property P_JIDO As ComClass.JD_BASE = Nothing

        Public Sub New(ByVal prmCLASS As ComTeacher.TC_CLASS, ByVal prmJIDO As ComClass.JD_BASE)
            '初期化
            Me.P_CLASS = prmCLASS
            Me.P_JIDO = prmJIDO
        End Sub

        ''' <summary>
        ''' Gives the row's display text: the unit's name on a unit row, otherwise the class's own
        ''' text.
        ''' </summary>
        Public Overrides Function ToString() As String
            If Not P_JIDO Is Nothing Then
                Return P_JIDO.Name
            Else
                Return P_CLASS.ToString()
            End If
        End Function
    End Class


    Public Sub New()
        MyBase.BorderWidth = 2
        MyBase.DisplayItems = 8
    End Sub

    ''' <summary>
    ''' 選択クラス
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedClass() As String
        Get
            ' On a unit row this still returns the id of the parent class, because each row
            ' carries its class.
            Dim cmbItem As ClassComboItem = Me.Items(Me.SelectedIndex)
            If cmbItem Is Nothing Then
                Return String.Empty
            End If
            Return cmbItem.P_CLASS.ClassId
        End Get
        Set(ByVal value As String)
            For i As Integer = 0 To Me.Items.Count - 1
                Dim cmbItem As ClassComboItem = Me.Items(i)
                ' Only a plain class row can match, so unit rows with the same ClassId are passed
                ' over. The first match wins and also becomes the global current class. When
                ' nothing matches, the selection and the global stay unchanged.
                If cmbItem.P_CLASS.ClassId = value _
                        AndAlso cmbItem.P_JIDO Is Nothing Then

                    Me.SelectedIndex = i
                    ComShare.GL.G_ClassId = value
                    Exit For
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' 選択自動生成ID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedJido() As String
        Get
            Dim cmbItem As ClassComboItem = Me.Items(Me.SelectedIndex)
            ' Gives an empty string when a plain class row is selected.
            If cmbItem Is Nothing OrElse cmbItem.P_JIDO Is Nothing Then
                Return String.Empty
            End If
            Return cmbItem.P_JIDO.JidoId
        End Get
        Set(ByVal value As String)
            For i As Integer = 0 To Me.Items.Count - 1
                Dim cmbItem As ClassComboItem = Me.Items(i)
                ' Rows without a unit are skipped. On a match the global unit id is updated as
                ' well.
                If Not cmbItem.P_JIDO Is Nothing AndAlso _
                        cmbItem.P_JIDO.JidoId = value Then

                    Me.SelectedIndex = i
                    ComShare.GL.G_JidoId = value
                    Exit For
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' コンボボックス初期化処理
    ''' </summary>
    ''' <param name="prmTC"></param>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Overloads Sub Initialize(ByVal prmTC As ComTeacher.TC, ByVal prmDB As ComLib.DB.clsDB)

        Dim selectedItem As ClassComboItem = Nothing

        '教師のクラス一覧を取得
        Me.Items.Clear()

        ' Classes come from the teacher's list, filtered by the global teacher kind, class kind
        ' and year.
        Dim l_class As List(Of ComTeacher.TC_CLASS) = prmTC.L_TC_CLASS.FindList(ComShare.GL.G_TeacherKbn, ComShare.GL.G_ClassKbn, ComShare.GL.G_Nen)
        For Each clsClass As ComTeacher.TC_CLASS In l_class

            Dim cmbItem As New ClassComboItem(clsClass, Nothing)

            Me.Items.Add(cmbItem)
            ' Remembers the row whose class equals the global class id, so the selection survives
            ' a refill. If that id occurs more than once, the last match wins.
            If ComShare.GL.G_ClassId = clsClass.ClassId Then
                selectedItem = cmbItem
            End If

            ' Unit rows are added only when the period list has entries and its first entry has
            ' JidoSyuuan equal to 1. Each class's units follow straight after its class row,
            ' giving an order such as: class A, A's units, class B, B's units.
            If prmTC.L_TC_PERIOD.LIST.Count > 0 Then
                If prmTC.L_TC_PERIOD.LIST(0).JidoSyuuan = 1 Then
                    'クラス内の自動生成単位一覧を取得
                    Dim lst_jido As New ComClass.LIST_JD_BASE(prmDB, prmTC, clsClass.ClassId, True)
                    For Each clsJidou As ComClass.JD_BASE In lst_jido.LIST
                        Me.Items.Add(New ClassComboItem(clsClass, clsJidou))
                    Next
                End If
            End If
        Next

        'アイテムがある場合
        If Me.Items.Count > 0 Then
            ' Falls back to the first row when the saved class is not in the list. The remembered
            ' row is always a plain class row.
            If Not selectedItem Is Nothing Then
                Me.SelectedItem = selectedItem
            Else
                Me.SelectedIndex = 0
            End If

            'アイテムがない場合
        Else
            ' An empty list leaves nothing selected.
            Me.SelectedIndex = -1

        End If

    End Sub

    ''' <summary>
    ''' Works the same as the other overload but without database access, so it lists plain class
    ''' rows only.
    ''' </summary>
    Public Overloads Sub Initialize(ByVal prmTC As ComTeacher.TC)

        Dim selectedItem As ClassComboItem = Nothing

        '教師のクラス一覧を取得
        Me.Items.Clear()

        Dim l_class As List(Of ComTeacher.TC_CLASS) = prmTC.L_TC_CLASS.FindList(ComShare.GL.G_TeacherKbn, ComShare.GL.G_ClassKbn, ComShare.GL.G_Nen)
        For Each clsClass As ComTeacher.TC_CLASS In l_class

            Dim cmbItem As New ClassComboItem(clsClass, Nothing)

            Me.Items.Add(cmbItem)
            If ComShare.GL.G_ClassId = clsClass.ClassId Then
                selectedItem = cmbItem
            End If

        Next

        'アイテムがある場合
        If Me.Items.Count > 0 Then
            If Not selectedItem Is Nothing Then
                Me.SelectedItem = selectedItem
            Else
                Me.SelectedIndex = 0
            End If

            'アイテムがない場合
        Else
            Me.SelectedIndex = -1

        End If

    End Sub

End Class
