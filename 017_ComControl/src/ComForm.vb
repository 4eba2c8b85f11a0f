' Base form for screens. At construction it subscribes to the UI-thread and AppDomain
' unhandled-exception events, and it unsubscribes when disposed. Either handler appends the error
' and stack trace to the log file at P_LogPass when that folder exists, then shows a message box,
' and for one fixed message text it ends the process. Derived screens override the Tenkey hooks
' and GetSyosikiObject, whose defaults do nothing. InfoTenkey carries the currently shown ids
' between those hooks. The form also changes its window class style and drops one system command
' message.
Imports System.ComponentModel
Imports System.IO

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports ComShare.CS.clsCst
Imports ComShare.DS.clsStc


Public Class ComForm

    ' 画面Designerに追加すべきコード
    ' 1.TenkeySetTokuten()内のCASE処理に追加
    ' 2.TenkeySetTokuten()オーバーライドにて TenkeySetAllMax()呼び出し（戻り値がString）
    ' 3.TenkeyRefresh() オーバーライドによるその他処理
    Structure InfoTenkey
        ''' <summary>
        ''' Set only through DispMeiboNo; Init clears it to empty.
        ''' </summary>
        Private _DispMeiboNo As String          ' 現在表示名簿番号
        ''' <summary>
        ''' Init does not reset this field, so it keeps its last value across Init calls.
        ''' </summary>
        Private _DispJidoId As String           ' 現在表示自動ID
        ''' <summary>
        ''' Stays Nothing until Init or the array setter runs, so the indexed KantenNm throws before
        ''' then; after Init only indexes 0 to 3 are valid.
        ''' </summary>
        Private _KantenNm() As String           ' TenkeySetKantenにて設定した項目を保持（クリア時復元用） 

        Public Property DispMeiboNo() As String
            Get
                Return _DispMeiboNo
            End Get
            Set(ByVal value As String)
                _DispMeiboNo = value
            End Set
        End Property

        Public Property DispJidoId() As String
            Get
                Return _DispJidoId
            End Get
            Set(ByVal value As String)
                _DispJidoId = value
            End Set
        End Property

        Public Property KantenNm() As String()
            Get
                Return _KantenNm
            End Get
            Set(ByVal value As String())
                _KantenNm = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes one element in place; an index outside the array throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Property KantenNm(ByVal i As Integer) As String
            Get
                Return _KantenNm(i)
            End Get
            Set(ByVal value As String)
                _KantenNm(i) = value
            End Set
        End Property

        ''' <summary>
        ''' InfoTenkey is a value type, so calling Init on a copy, such as one returned by a
        ''' property, leaves the stored value unchanged.
        ''' </summary>
        Public Sub Init()
            _DispMeiboNo = String.Empty
            _KantenNm = {String.Empty, String.Empty, String.Empty, String.Empty}
        End Sub
    End Structure

    ''' <summary>
    ''' Starts empty rather than Nothing, so callers can compare it without a null check.
    ''' </summary>
    Private _NextMenuNo As String = String.Empty

    '------------------------------------------------
    ' アクティブスプレッド
    '------------------------------------------------
    Protected _ActiveFpSpread As FpSpread = Nothing

    <Description("次画面遷移番号")> _
    Public Property NextMenuNo() As String
        Get
            Return _NextMenuNo
        End Get
        Set(ByVal value As String)
            _NextMenuNo = value
        End Set
    End Property

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Starts from the base parameters so the styles set by the base class stay in place.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams

            ' The Or adds one class-style bit and keeps every bit already set.
            cp.ClassStyle = cp.ClassStyle Or &H200

            Return cp
        End Get
    End Property

    '------------------------------------------------
    ' <説明>
    '   画面のアクティブスプレッドを一時的に保持する
    '------------------------------------------------
    <Description("アクティブスプレッド")> _
    Public Property ActiveFpSpread() As FpSpread
        Get
            Return _ActiveFpSpread
        End Get
        Set(ByVal value As FpSpread)
            _ActiveFpSpread = value
        End Set
    End Property

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        ' Subscribes to the current AppDomain's UnhandledException, which also fires for
        ' exceptions on non-UI threads.
        AddHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException
        ' Both exception events are static, so without this hook they would still reference the
        ' form and call its handlers after it is disposed.
        AddHandler Me.Disposed, AddressOf ComForm_Disposed

    End Sub

    ''' <summary>
    ''' Removes exactly the two delegates added in New.
    ''' </summary>
    Private Sub ComForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
        RemoveHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException
    End Sub

    ''' <summary>
    ''' テンキー項目再描画
    ''' </summary>
    ''' <param name="intCol"></param>
    ''' <remarks></remarks>
    Public Overridable Sub TenkeyRefresh(ByVal intCol As Integer)
    End Sub

    ''' <summary>
    ''' Default returns False; screens that accept Tenkey input override it.
    ''' </summary>
    Public Overridable Function TenkeySetJidoId(ByVal JidoId As String) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' The default leaves RetTangenCd unchanged and returns an empty string.
    ''' </summary>
    Public Overridable Function TenkeySetTokuten(ByVal JidoId As String, ByVal TenkeyMode As テンキーモード, ByVal Value As String, ByRef RetTangenCd As String) As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' 観点以外テンキー項目全回収設定
    ''' </summary>
    ''' <param name="JidoId">自動ID</param>
    Public Overridable Function TenkeySetAllMax(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal JidoId As String) As String
        ' Default returns an empty string; overrides of TenkeySetTokuten are meant to call this
        ' and return its string.
        Return String.Empty
    End Function

    ''' <summary>
    ''' 観点テンキー用
    ''' </summary>
    ''' <param name="TenkeyPos"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function TenkeySetKanten(ByVal TenkeyPos As Integer) As Boolean
        ' Default returns False for every TenkeyPos.
        Return False
    End Function
    Public Overridable Function GetTangenCd() As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' Runs for exceptions that reach the UI message loop. It logs only non-network errors, then
    ''' shows one of two boxes. A network error also closes this form. Last, a match on one fixed
    ''' message text shows a third box and exits the process, so the user sees two boxes before the
    ''' exit.
    ''' </summary>
    Private Sub Application_ThreadException(ByVal sender As System.Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

        Dim strErrInfo As String
        Dim sw As Integer

        'Expクラスのエラーであればログ出力は行わない。
        If Not TypeOf e.Exception Is ComShare.Exp.clsNetworkErrorExp Then

            'ログファイルの存在しない場合には作成
            If Not String.IsNullOrEmpty(ComShare.GL.Path.P_LogPass) AndAlso IO.Directory.Exists(IO.Path.GetDirectoryName(ComShare.GL.Path.P_LogPass)) Then
                'エラーログ作成
                strErrInfo = String.Concat(Now.ToString("yyyy/MM/dd HH:mm:ss") & vbNewLine & _
                                           "TYPE B" & vbNewLine & _
                                           "【エラー内容】" & vbNewLine & e.Exception.Message & vbNewLine & vbNewLine & _
                                           "【スタックトレース】" & vbNewLine & e.Exception.StackTrace)

                ' FreeFile returns a file number that is not in use; OpenMode.Append creates the
                ' file if it is missing and otherwise adds to its end.
                sw = FreeFile()
                FileOpen(sw, ComShare.GL.Path.P_LogPass, OpenMode.Append, OpenAccess.Write)
                PrintLine(sw, strErrInfo)
                ' Closing right away releases the file number and the file handle for the next
                ' error entry.
                FileClose(sw)

            End If
        End If

        ' Only here does the handler close the form; other errors leave the screen open.
        If TypeOf e.Exception Is ComShare.Exp.clsNetworkErrorExp Then
            MessageBox.Show(e.Exception.Message, "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        Else
            MessageBox.Show("システムエラーが発生しました。" & vbCrLf & _
                            "詳細はログを参照してください。" & vbCrLf & _
                            "この画面での登録・変更は反映されません。", "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' A plain string comparison, so it matches only when the exception message is exactly this
        ' text.
        If e.Exception.Message = "外部コンポーネントが例外をスローしました。" Then
            MessageBox.Show("ネットワークの通信が切断されていた可能性があります。" & vbCrLf & "再度ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString & "を起動してください。", "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Environment.Exit ends the whole process with exit code 0 without closing the other
            ' forms in the normal way.
            Environment.Exit(0) '全強制終了
        End If

    End Sub

    ''' <summary>
    ''' Handles exceptions that no other code caught, on any thread. Unlike the UI-thread handler,
    ''' it logs every exception type, never closes the form, and always shows the generic box before
    ''' the fixed-text check.
    ''' </summary>
    Private Sub Application_UnhandledException(ByVal sender As System.Object, ByVal e As System.UnhandledExceptionEventArgs)

        Dim ex As System.Exception = DirectCast(e.ExceptionObject, Exception)

        Dim strErrInfo As String
        Dim sw As Integer

        ' Guards against a Nothing ExceptionObject, in which case nothing is logged or shown.
        If ex IsNot Nothing Then
            'ログファイルの存在しない場合には作成
            If Not String.IsNullOrEmpty(ComShare.GL.Path.P_LogPass) AndAlso IO.Directory.Exists(IO.Path.GetDirectoryName(ComShare.GL.Path.P_LogPass)) Then
                'エラーログ作成
                strErrInfo = String.Concat(Now.ToString("yyyy/MM/dd HH:mm:ss") & vbNewLine & _
                                           "TYPE A" & vbNewLine & _
                                           "【エラー内容】" & vbNewLine & ex.Message & vbNewLine & vbNewLine & _
                                           "【スタックトレース】" & vbNewLine & ex.StackTrace)

                sw = FreeFile()
                FileOpen(sw, ComShare.GL.Path.P_LogPass, OpenMode.Append, OpenAccess.Write)
                PrintLine(sw, strErrInfo)
                FileClose(sw)

            End If

            MessageBox.Show("システムエラーが発生しました。" & vbCrLf & _
                            "詳細はログを参照してください。" & vbCrLf & _
                            "この画面での登録・変更は反映されません。", "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            If ex.Message = "外部コンポーネントが例外をスローしました。" Then
                MessageBox.Show("ネットワークの通信が切断されていた可能性があります。" & vbCrLf & "再度ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString & "を起動してください。", "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Environment.Exit(0) '全強制終了
            End If
        End If


    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' A message whose Msg and WParam both match these two constants returns without calling
        ' the base handler, so the window never processes it.
        If m.Msg = &H112 AndAlso m.WParam.ToInt32 = &HF060 Then

        Else
            ' Every other message passes to the default handling unchanged.
            MyBase.WndProc(m)
        End If
    End Sub

    ''' <summary>
    ''' 指導要録管理ウィンドウの取得
    ''' </summary>
    ''' <param name="intNen"></param>
    ''' <param name="intPageNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function GetSyosikiObject(ByVal intNen As Integer, ByVal intPageNo As Integer) As Object
        ' Default returns Nothing; callers must check for Nothing when a screen does not override
        ' this.
        Return Nothing
    End Function

End Class
