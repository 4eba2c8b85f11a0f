Imports ComDB
Imports ComShare.CS
Imports ComShare.GL

''' <summary>
''' 機能メニューの表示ONOFF。表示しない機能を M_MENUOPTION（先生・年度・メニューNO）に持つ。
''' </summary>
Public Class F_MenuOption

    ''' <summary>メニュー分類</summary>
    Public Property P_MenuNo As Integer = -1

    ''' <summary>メニュー分類の機能ボタン（Tag にメニューNO）</summary>
    Public Property P_Buttons As ComControl.ComHimaButton() = Nothing

    ''' <summary>
    ''' Holds the menu numbers in the same order as the lstMenu items, so index i names the same
    ''' entry in both; OnOkButton depends on this.
    ''' </summary>
    Private _MenuList As New List(Of clsCst.メニューNO)

    ''' <summary>
    ''' P_Buttons must be set before the form loads. A button whose Tag is Nothing is left out of
    ''' both lists at once, keeping them aligned, and each item starts checked when its button is
    ''' visible.
    ''' </summary>
    Private Sub F_MenuOption_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For Each btn As ComControl.ComHimaButton In P_Buttons
            If btn.Tag Is Nothing Then Continue For
            _MenuList.Add(CType(btn.Tag, clsCst.メニューNO))
            lstMenu.Items.Add(GetMenuName(CType(btn.Tag, clsCst.メニューNO)), btn.Visible)
        Next
    End Sub

    ''' <summary>[OK]時の処理：表示しない機能を保存する</summary>
    Protected Overrides Function OnOkButton() As Boolean
        Try
            DBGlobal.G_DB.Connect(Path.P_ORIGINALDB, False)
            Try
                DBGlobal.G_DB.BeginTransaction()
                ' Every listed entry has its row deleted and only unchecked ones get a row back,
                ' so pressing OK again adds no duplicates. Example: three entries with the second
                ' unchecked give three deletes and one insert.
                For i As Integer = 0 To _MenuList.Count - 1
                    DBGlobal.G_DB.ExecuteParams("DELETE FROM M_MENUOPTION WHERE TeacherId = ? AND Nendo = ? AND MenuNo = ?", clsGlobal.G_TeacherId, clsGlobal.G_Nendo, CInt(_MenuList(i)))
                    If Not lstMenu.GetItemChecked(i) Then
                        DBGlobal.G_DB.ExecuteParams("INSERT INTO M_MENUOPTION (TeacherId, Nendo, MenuNo) VALUES (?, ?, ?)", clsGlobal.G_TeacherId, clsGlobal.G_Nendo, CInt(_MenuList(i)))
                    End If
                Next
                DBGlobal.G_DB.Commit()
            Catch ex As Exception
                ' A failure rolls back all entries together and is rethrown; Finally disconnects
                ' in both cases.
                DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try
        Return True
    End Function

    ''' <summary>メニューNO の名前（別名ではなく、最初に宣言された名前）</summary>
    Friend Shared Function GetMenuName(ByVal prmMenuNo As clsCst.メニューNO) As String
        ' Returns the name of the first matching field the scan meets, with underscores turned
        ' into spaces: _11_小設問反応表 becomes " 11 小設問反応表".
        For Each fi As Reflection.FieldInfo In GetType(clsCst.メニューNO).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
            If CType(fi.GetValue(Nothing), clsCst.メニューNO) = prmMenuNo Then Return fi.Name.Replace("_", " ")
        Next
        ' Reached only for a value no declared field holds; ToString then gives its number.
        Return prmMenuNo.ToString
    End Function

End Class
