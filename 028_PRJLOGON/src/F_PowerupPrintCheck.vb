''' <summary>
''' Subform that reports its announce checkbox's checked state to callers through a read-only
''' Boolean property.
''' </summary>
Public Class F_PowerupPrintCheck
    Inherits ComControl.ComHimaSubFormA
    ''' <summary>
    ''' [お知らせ] チェックボックスの状態を取得する
    ''' </summary>
    Public ReadOnly Property NoAnnounce() As Boolean
        Get
            Return Me.chkAnnounce.Checked
        End Get
    End Property
End Class
