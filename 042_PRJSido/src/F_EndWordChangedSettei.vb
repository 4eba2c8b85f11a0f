''' <summary>
''' 語尾の変換の設定（どの児童の文章を、どの書き方に変えるか）
''' </summary>
Public Class F_EndWordChangedSettei

    ''' <summary>起動モード</summary>
    Public Enum Mode
        ''' <summary>通知表（あゆみ）の文章</summary>
        AYUMI
        ''' <summary>その他の文章</summary>
        OTHER
        ''' <summary>指導要録（調査書）の文章</summary>
        CyousasyoFlg_ON
        ''' <summary>通知表の所見</summary>
        CyousasyoFlg_OFF
    End Enum

    ''' <summary>
    ''' This is set in OnOkButton; until then Jido reports 児童_単一選択.
    ''' </summary>
    Private _Jido As F_PasteOption.児童 = F_PasteOption.児童.児童_単一選択

    ''' <summary>起動モード（指導要録のときは である調 に変えるのが初めの選択）</summary>
    Public Property kidoMode As Mode = Mode.OTHER

    ''' <summary>変換する児童</summary>
    Public ReadOnly Property Jido() As F_PasteOption.児童
        Get
            Jido = _Jido
        End Get
    End Property

    ''' <summary>語尾の変換の設定（OK を押したとき）</summary>
    Public Property changedDto As SidoWordChangedDto = Nothing

    ''' <summary>
    ''' kidoMode is read here, so it must be set before the form loads; only CyousasyoFlg_ON starts
    ''' on rdbWord1 (である調), and every other mode starts on rdbWord2.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rdbJido1.Checked = True
        If kidoMode = Mode.CyousasyoFlg_ON Then
            rdbWord1.Checked = True
        Else
            rdbWord2.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Each press sets both _Jido and changedDto again. Only rdbJido2 means 全児童 and only rdbWord1
    ''' means である調; every other state falls to the Else branch.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        If rdbJido2.Checked Then
            _Jido = F_PasteOption.児童.全児童
        Else
            _Jido = F_PasteOption.児童.児童_単一選択
        End If
        If rdbWord1.Checked Then
            ' Desumasu is False here, so EndWordChanged turns です・ます endings into である.
            changedDto = SidoWordChangedDto.CreateDearu()
        Else
            changedDto = SidoWordChangedDto.CreateDesumasu()
        End If
        Return True
    End Function

End Class
