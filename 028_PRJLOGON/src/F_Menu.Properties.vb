Partial Public Class F_Menu

    Inherits ComControl.ComHimaForm

    ' 先生挿入機能
    ''' <summary>
    ''' Outside code can set this flag but never read it back. Only members of F_Menu read
    ''' _SenseiInsFlg, which stays False until a caller sets it.
    ''' </summary>
    Public WriteOnly Property SenseiInsFlg() As Boolean
        Set(ByVal value As Boolean)
            _SenseiInsFlg = value
        End Set
    End Property

    Private _P_TC_INFO As ComTeacher.TC_INFO
    ''' <summary>
    ''' Holds the logged-in teacher's details. It keeps the default value of TC_INFO until a caller
    ''' assigns one, so any use before that sees the default.
    ''' </summary>
    Public Property P_TC_INFO() As ComTeacher.TC_INFO
        Get
            P_TC_INFO = _P_TC_INFO
        End Get
        Set(ByVal Value As ComTeacher.TC_INFO)
            _P_TC_INFO = Value
        End Set
    End Property

End Class
