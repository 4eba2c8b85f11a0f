''' <summary>
''' 成績診断シート【観点別・学期】（学習の様子なし）
''' データは児童ごとの１行、教科ごとの明細は DataList（キーは 児童ID@教科の番号）
''' </summary>
Public Class R_ChartGakkiN
    Inherits R_ChartGakki

    ''' <summary>
    ''' Keys are JidoId, "@", then the subject number. A DBNull in a row falls back to the child's
    ''' value during ReportStart.
    ''' </summary>
    Public Property DataList As Dictionary(Of String, DataRow)

    ''' <summary>関心・意欲・態度を印刷するか</summary>
    Public Property 態度 As Boolean
        Get
            Return Taido
        End Get
        Set(ByVal value As Boolean)
            Taido = value
        End Set
    End Property

    ''' <summary>
    ''' 児童の行に教科ごとの明細を並べて、教科ごとの行にする
    ''' </summary>
    Private Sub R_ChartGakkiN_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        ' DataSource must be a DataTable and DataList must be set before the run. Child 12 with
        ' keys "12@1" and "12@2" yields two rows. Because the "@" is part of the prefix, child 1
        ' never takes a "12@" key. Rows follow child order, then dictionary order.
        Dim dt As DataTable = DirectCast(DataSource, DataTable)
        Dim dtSubject As DataTable = dt.Clone()
        For Each dr As DataRow In dt.Rows
            For Each key As String In DataList.Keys
                If Not key.StartsWith(dr("JidoId").ToString & "@") Then Continue For
                Dim drSubject As DataRow = dtSubject.NewRow()
                For Each col As DataColumn In dt.Columns
                    ' Each column of dt must exist in the subject's row, or this lookup throws.
                    If IsDBNull(DataList(key)(col.ColumnName)) Then
                        drSubject(col.ColumnName) = dr(col.ColumnName)
                    Else
                        drSubject(col.ColumnName) = DataList(key)(col.ColumnName)
                    End If
                Next
                dtSubject.Rows.Add(drSubject)
            Next
        Next
        DataSource = dtSubject
    End Sub

End Class
