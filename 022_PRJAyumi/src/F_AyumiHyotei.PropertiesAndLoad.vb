' Holds the form's settable properties and its load routine, and keeps the two evaluation radio
' buttons quiet during setup. Form_Load raises _LoadFlg while ProcInit runs, so CheckedChanged
' events fired by initialization return early. Once loading ends, toggling either button calls
' ControlHyotei.
Imports ComDialog.CmnDate
Imports GrapeCity.ActiveReports

Partial Public Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

    Public Property C_TCN() As ComTeacher.TCN
    Public Property C_CL() As ComClass.CL
    ''' <summary>
    ''' Write-only, so callers can set the start mode but not read it back through this property;
    ''' the value is kept in _ExecMode.
    ''' </summary>
    Public WriteOnly Property ExecMode() As 起動モード
        Set(ByVal Value As 起動モード)
            _ExecMode = Value
        End Set
    End Property

    '///////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' イベントProc Form_Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <hist>
    '''	- .NET 20xx/xx/xx xxxxxx xxx 新規作成
    ''' </hist>
    '''///////////////////////////////////////////////////////////////////////////
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Set before ProcInit so that CheckedChanged events raised while ProcInit sets the
            ' radio buttons exit early instead of calling ControlHyotei.
            _LoadFlg = True
            ProcInit()
        Finally
            ' Cleared in Finally so the buttons respond again even if ProcInit throws.
            _LoadFlg = False
        End Try

    End Sub

    '################################################################
    ' Engine
    '################################################################

#Region "Engine"

    '/////////////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' イベントProc rdbHyotei_CheckedChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <hist>
    '''		- .Net 20xx/xx/xx xxxxxxxxx
    ''' </hist>
    '''///////////////////////////////////////////////////////////////////////////////
    Private Sub rdbHyotei_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbHyotei2.CheckedChanged, rdbHyotei1.CheckedChanged

        If _LoadFlg Then Exit Sub

        ' Runs only after loading, for a change to either rdbHyotei1 or rdbHyotei2.
        ControlHyotei()

    End Sub

#End Region

End Class
