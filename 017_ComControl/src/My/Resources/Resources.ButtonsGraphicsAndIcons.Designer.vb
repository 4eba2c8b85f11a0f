Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    Partial Friend Module Resources

        '''<summary>
        ''' B_絞り込み_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_絞り込み_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_絞り込み_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_絞り込み解除_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_絞り込み解除_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_絞り込み解除_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_絞り込み解除_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_絞り込み解除_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_絞り込み解除_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_絞り込み解除_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_絞り込み解除_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_絞り込み解除_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合所見の編集_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合所見の編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合所見の編集_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合所見の編集_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合所見の編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合所見の編集_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合所見の編集_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合所見の編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合所見の編集_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合的な学習の編集_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合的な学習の編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合的な学習の編集_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合的な学習の編集_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合的な学習の編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合的な学習の編集_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合的な学習の編集_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合的な学習の編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合的な学習の編集_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合評価の設定_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合評価の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合評価の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合評価の設定_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合評価の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合評価の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_総合評価の設定_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_総合評価の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_総合評価の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_自動ふりがなOFF_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_自動ふりがなOFF_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_自動ふりがなOFF_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_自動ふりがなOFF_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_自動ふりがなOFF_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_自動ふりがなOFF_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_自動ふりがなOFF_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_自動ふりがなOFF_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_自動ふりがなOFF_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_自動ふりがなON_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_自動ふりがなON_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_自動ふりがなON_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_自動ふりがなON_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_自動ふりがなON_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_自動ふりがなON_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_自動ふりがなON_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_自動ふりがなON_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_自動ふりがなON_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定表_週案_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定表_週案_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定表_週案_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定表_週案_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定表_週案_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定表_週案_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定表_週案_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定表_週案_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定表_週案_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定表の書出読込_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定表の書出読込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定表の書出読込_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定表の書出読込_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定表の書出読込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定表の書出読込_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_行事予定表の書出読込_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_行事予定表の書出読込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_行事予定表の書出読込_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価の貼り付け_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価の貼り付け_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価の貼り付け_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価の貼り付け_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価の貼り付け_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価の貼り付け_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価の貼り付け_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価の貼り付け_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価の貼り付け_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価評定の編集_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価評定の編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価評定の編集_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価評定の編集_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価評定の編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価評定の編集_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価評定の編集_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価評定の編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価評定の編集_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価項目の読込_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価項目の読込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価項目の読込_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価項目の読込_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価項目の読込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価項目の読込_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評価項目の読込_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評価項目の読込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評価項目の読込_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評定の設定_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評定の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評定の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評定の設定_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評定の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評定の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_評定の設定_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_評定の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_評定の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_語尾の変換B_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_語尾の変換B_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_語尾の変換B_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_語尾の変換B_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_語尾の変換B_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_語尾の変換B_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_語尾の変換B_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_語尾の変換B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_語尾の変換B_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_貼り付け_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_貼り付け_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_貼り付け_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_貼り付け_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_貼り付け_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_貼り付け_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_貼り付け_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_貼り付け_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_貼り付け_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_起動パスワード設定_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_起動パスワード設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_起動パスワード設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_起動パスワード設定_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_起動パスワード設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_起動パスワード設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_起動パスワード設定_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_起動パスワード設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_起動パスワード設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_通知表の評価評定を貼り付け_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_通知表の評価評定を貼り付け_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_通知表の評価評定を貼り付け_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_通知表の評価評定を貼り付け_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_通知表の評価評定を貼り付け_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_通知表の評価評定を貼り付け_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_通知表の評価評定を貼り付け_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_通知表の評価評定を貼り付け_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_通知表の評価評定を貼り付け_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_連携用データ出力_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_連携用データ出力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_連携用データ出力_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_連携用データ出力_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_連携用データ出力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_連携用データ出力_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_連携用データ出力_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_連携用データ出力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_連携用データ出力_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_進む_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_進む_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_進む_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_進む_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_進む_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_進む_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_進む_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_進む_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_進む_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_進む_4 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_進む_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_進む_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_道徳補助簿_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_道徳補助簿_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_道徳補助簿_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_道徳補助簿_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_道徳補助簿_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_道徳補助簿_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B_道徳補助簿_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B_道徳補助簿_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_道徳補助簿_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B2_外国語活動_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B2_外国語活動_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B2_外国語活動_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B2_外国語活動_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B2_外国語活動_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B2_外国語活動_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' B2_外国語活動_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property B2_外国語活動_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B2_外国語活動_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システムとは_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システムとは_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システムとは_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システムとは_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システムとは_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システムとは_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システムとは_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システムとは_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システムとは_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システム出力データの読込_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システム出力データの読込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システム出力データの読込_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システム出力データの読込_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システム出力データの読込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システム出力データの読込_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システム出力データの読込_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システム出力データの読込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システム出力データの読込_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システム名簿書き出し_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システム名簿書き出し_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システム名簿書き出し_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システム名簿書き出し_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システム名簿書き出し_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システム名簿書き出し_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' blue_クリップ採点システム名簿書き出し_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property blue_クリップ採点システム名簿書き出し_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_クリップ採点システム名簿書き出し_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' Edlogとは に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Edlogとは() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Edlogとは", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' Excel出力_1 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Excel出力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Excel出力_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' Excel出力_2 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Excel出力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Excel出力_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' Excel出力_3 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Excel出力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Excel出力_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_エリア分け三角 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_エリア分け三角() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_エリア分け三角", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_みまもりノートコメント背景 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_みまもりノートコメント背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_みまもりノートコメント背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_みまもりノート投稿背景 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_みまもりノート投稿背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_みまもりノート投稿背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_みまもりノート枠背景_全校 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_みまもりノート枠背景_全校() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_みまもりノート枠背景_全校", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_みまもりノート背景_クラス別 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_みまもりノート背景_クラス別() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_みまもりノート背景_クラス別", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_ライン_みまもりノート日付 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_ライン_みまもりノート日付() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_ライン_みまもりノート日付", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_ライン_個別プリント児童名 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_ライン_個別プリント児童名() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_ライン_個別プリント児童名", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_三角形_みまもりノート に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_三角形_みまもりノート() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_三角形_みまもりノート", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_三角形_個別プリント に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_三角形_個別プリント() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_三角形_個別プリント", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_予定確認背景ボード_全校管理 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_予定確認背景ボード_全校管理() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_予定確認背景ボード_全校管理", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_予定確認背景紙_全校管理 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_予定確認背景紙_全校管理() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_予定確認背景紙_全校管理", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' G_説明文 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property G_説明文() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("G_説明文", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' hima に類似した System.Drawing.Icon 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property hima() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("hima", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        ''' I_アイコン_お問い合わせ に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アイコン_お問い合わせ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アイコン_お問い合わせ", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アイコン_ひまわり先生の設定 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アイコン_ひまわり先生の設定() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アイコン_ひまわり先生の設定", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アイコン_ヘルプ に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アイコン_ヘルプ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アイコン_ヘルプ", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アイコン_みまもりクラス表示 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アイコン_みまもりクラス表示() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アイコン_みまもりクラス表示", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アイコン_個別プリント詳細_ に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アイコン_個別プリント詳細_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アイコン_個別プリント詳細_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アイコン_先生情報の設定 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アイコン_先生情報の設定() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アイコン_先生情報の設定", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アイコン_新しい先生登録 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アイコン_新しい先生登録() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アイコン_新しい先生登録", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アイコン_週案 に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アイコン_週案() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アイコン_週案", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アバターデフォルト に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アバターデフォルト() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アバターデフォルト", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        ''' I_アバター枠_ログイン に類似したローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_アバター枠_ログイン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_アバター枠_ログイン", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
