Namespace My.Resources

    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ComControl.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  厳密に型指定されたこのリソース クラスを使用して、すべての検索リソースに対し、
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_出席簿出欠日別入力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_出席簿出欠日別入力_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_出席簿出欠日別入力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_出席簿出欠日別入力_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_出席簿出欠日別入力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_出席簿出欠日別入力_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_校務支援システムの登録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_校務支援システムの登録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_校務支援システムの登録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_校務支援システムの登録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_校務支援システムの登録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_校務支援システムの登録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_評価評定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_評価評定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_評価評定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_評価評定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_評価評定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_評価評定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_評価評定_指導要録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_評価評定_指導要録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_評価評定_指導要録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_評価評定_指導要録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _1_評価評定_指導要録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_評価評定_指導要録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_特活出欠行動の記録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_特活出欠行動の記録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_特活出欠行動の記録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_特活出欠行動の記録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_特活出欠行動の記録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_特活出欠行動の記録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_総合所見_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_総合所見_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_総合所見_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_総合所見_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_総合所見_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_総合所見_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_総合所見_指導要録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_総合所見_指導要録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_総合所見_指導要録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_総合所見_指導要録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_総合所見_指導要録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_総合所見_指導要録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_評価評定の設定_通知表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_評価評定の設定_通知表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_評価評定の設定_通知表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_評価評定の設定_通知表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2_評価評定の設定_通知表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_評価評定の設定_通知表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_年間成績推移シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_年間成績推移シート_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_年間成績推移シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_年間成績推移シート_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_年間成績推移シート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_年間成績推移シート_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_成長の記録道徳_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_成長の記録道徳_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_成長の記録道徳_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_成長の記録道徳_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_成長の記録道徳_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_成長の記録道徳_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録指導要録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録指導要録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録指導要録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録指導要録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録指導要録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録指導要録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録通知表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録通知表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録通知表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録通知表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_総合的な学習の時間の記録通知表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_総合的な学習の時間の記録通知表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_評価評定の設定_指導要録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_評価評定の設定_指導要録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_評価評定の設定_指導要録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_評価評定の設定_指導要録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _3_評価評定の設定_指導要録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_評価評定の設定_指導要録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_ひまわり先生クラウドデータ連携_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_ひまわり先生クラウドデータ連携_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_ひまわり先生クラウドデータ連携_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_ひまわり先生クラウドデータ連携_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_ひまわり先生クラウドデータ連携_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_ひまわり先生クラウドデータ連携_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録指導要録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録指導要録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録指導要録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録指導要録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録指導要録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録指導要録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録通知表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録通知表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録通知表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録通知表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動の記録通知表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動の記録通知表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動補助簿_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動補助簿_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動補助簿_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動補助簿_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_外国語活動補助簿_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_外国語活動補助簿_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_成績推移シート個人別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_成績推移シート個人別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_成績推移シート個人別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_成績推移シート個人別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_成績推移シート個人別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_成績推移シート個人別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_成績相関シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_成績相関シート_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_成績相関シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_成績相関シート_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_成績相関シート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_成績相関シート_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_指導要録用資料の作成_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_指導要録用資料の作成_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_指導要録用資料の作成_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_指導要録用資料の作成_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _4_指導要録用資料の作成_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_指導要録用資料の作成_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_外国語活動補助簿_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_外国語活動補助簿_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_外国語活動補助簿_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_外国語活動補助簿_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_外国語活動補助簿_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_外国語活動補助簿_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_年間成績推移シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_年間成績推移シート_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_年間成績推移シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_年間成績推移シート_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_年間成績推移シート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_年間成績推移シート_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_指導要録用資料の作成_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_指導要録用資料の作成_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_指導要録用資料の作成_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_指導要録用資料の作成_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_指導要録用資料の作成_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_指導要録用資料の作成_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_身体体力の記録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_身体体力の記録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_身体体力の記録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_身体体力の記録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_身体体力の記録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_身体体力の記録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_道徳指導要録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_道徳指導要録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_道徳指導要録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_道徳指導要録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_道徳指導要録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_道徳指導要録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_道徳通知表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_道徳通知表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_道徳通知表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_道徳通知表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _5_道徳通知表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_道徳通知表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_クラス別得点集計表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_クラス別得点集計表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_クラス別得点集計表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_クラス別得点集計表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_クラス別得点集計表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_クラス別得点集計表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_前学年の漢字年へのステップ_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_前学年の漢字年へのステップ_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_前学年の漢字年へのステップ_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_前学年の漢字年へのステップ_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_前学年の漢字年へのステップ_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_前学年の漢字年へのステップ_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_学力調査トレーニング_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_学力調査トレーニング_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_学力調査トレーニング_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_学力調査トレーニング_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_学力調査トレーニング_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_学力調査トレーニング_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_成績相関シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_成績相関シート_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6_成績相関シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_成績相関シート_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
