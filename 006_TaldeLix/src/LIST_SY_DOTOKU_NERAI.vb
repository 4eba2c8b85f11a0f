''' <summary>
''' Loads the S_DOTOKU_NERAI rows for the year held in clsGlobal.G_Nendo into itself, sorted by
''' CODE, and builds each item from its row through SqlSupporter.CreateObject.
''' </summary>
Public Class LIST_SY_DOTOKU_NERAI : Inherits List(Of SY_DOTOKU_NERAI)

    Sub New(ByVal DB As ComLib.DB.clsDB)
        Dim oStrBldr As ComLib.StringBuilderEx = New ComLib.StringBuilderEx
        With oStrBldr
            .AppendLine("SELECT")
            .AppendLine("    *")
            .AppendLine("FROM")
            .AppendLine("    S_DOTOKU_NERAI")
            .AppendLine("WHERE")
            ' G_Nendo is read only here, at construction, so changing it later does not refresh a
            ' list that is already built.
            .AppendLine("    NENDO = {0}", ComShare.GL.clsGlobal.G_Nendo)
            .AppendLine("ORDER BY")
            .AppendLine("    CODE")
        End With
        Dim dt As DataTable = DB.Fill(oStrBldr.ToString())
        Using dt
            For Each row As DataRow In dt.Rows
                Dim obj As SY_DOTOKU_NERAI = CType(ComLib.SqlSupporter.CreateObject(GetType(SY_DOTOKU_NERAI), dt, row), SY_DOTOKU_NERAI)
                Add(obj)
            Next
        End Using
    End Sub

End Class
