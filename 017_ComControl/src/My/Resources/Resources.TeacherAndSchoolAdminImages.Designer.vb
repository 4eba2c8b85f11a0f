Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 上書きボタン_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("上書きボタン_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 予定確認背景ボード() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("予定確認背景ボード", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 予定確認背景紙_行事予定() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("予定確認背景紙_行事予定", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 予定確認背景紙_週案() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("予定確認背景紙_週案", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 予定管理_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("予定管理_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 予定管理_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("予定管理_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人別成績一覧表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人別成績一覧表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人別成績一覧表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人別成績一覧表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人別成績一覧表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人別成績一覧表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人成績推移シート_教科別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人成績推移シート_教科別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人成績推移シート_教科別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人成績推移シート_教科別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人成績推移シート_教科別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人成績推移シート_教科別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人成績推移一覧表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人成績推移一覧表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人成績推移一覧表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人成績推移一覧表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個人成績推移一覧表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個人成績推移一覧表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個別成績_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個別成績_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個別成績_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個別成績_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個別成績_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個別成績_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 個別成績_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("個別成績_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生アイコンの変更_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生アイコンの変更_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生アイコンの変更_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生アイコンの変更_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生アイコンの変更_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生アイコンの変更_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生ボタン_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生ボタン_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生ボタン_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生ボタン_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生ボタン_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生ボタン_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生名の変更_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生名の変更_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生名の変更_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生名の変更_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生名の変更_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生名の変更_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生情報の削除_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生情報の削除_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生情報の削除_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生情報の削除_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生情報の削除_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生情報の削除_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生登録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生登録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生登録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生登録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 先生登録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("先生登録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 児童名簿学期制の変更_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("児童名簿学期制の変更_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 児童名簿学期制の変更_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("児童名簿学期制の変更_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 児童名簿学期制の変更_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("児童名簿学期制の変更_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 児童情報_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("児童情報_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 児童情報_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("児童情報_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 児童情報_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("児童情報_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 入学年度別シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("入学年度別シート_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 入学年度別シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("入学年度別シート_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 入学年度別シート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("入学年度別シート_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全員戻す_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全員戻す_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全員戻す_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全員戻す_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全員戻す_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全員戻す_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全学期_全観点一括設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全学期_全観点一括設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全学期_全観点一括設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全学期_全観点一括設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全学期_全観点一括設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全学期_全観点一括設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校成績データの作成更新_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校成績データの作成更新_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校成績データの作成更新_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校成績データの作成更新_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校成績データの作成更新_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校成績データの作成更新_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校管理_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校管理_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校管理_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校管理_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校管理データ作成_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校管理データ作成_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校管理データ作成_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校管理データ作成_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校管理データ作成_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校管理データ作成_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校管理データ作成_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校管理データ作成_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校管理表示() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校管理表示", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校評価基準の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校評価基準の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校評価基準の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校評価基準の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校評価基準の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校評価基準の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案年計設定の取込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案年計設定の取込_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案年計設定の取込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案年計設定の取込_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案年計設定の取込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案年計設定の取込_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の公開_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の公開_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の公開_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の公開_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の公開_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の公開_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の取込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の取込_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の取込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の取込_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の取込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の取込_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の書出読込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の書出読込_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の書出読込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の書出読込_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校週案設定の書出読込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校週案設定の書出読込_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 全校黒板() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("全校黒板", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期値に戻す_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期値に戻す_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期値に戻す_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期値に戻す_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期値に戻す_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期値に戻す_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期値の読込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期値の読込_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期値の読込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期値の読込_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期値の読込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期値の読込_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期設定の完了_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期設定の完了_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期設定の完了_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期設定の完了_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 初期設定の完了_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("初期設定の完了_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 前年度児童名データ_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("前年度児童名データ_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 前年度児童名データ_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("前年度児童名データ_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 前年度児童名データ_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("前年度児童名データ_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 前年度児童名データ_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("前年度児童名データ_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 前年度全校成績データ_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("前年度全校成績データ_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 前年度全校成績データ_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("前年度全校成績データ_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 前年度全校成績データ_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("前年度全校成績データ_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元テスト_単元別入力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元テスト_単元別入力_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元テスト_単元別入力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元テスト_単元別入力_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元テスト_単元別入力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元テスト_単元別入力_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元テスト_集計表入力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元テスト_集計表入力_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元テスト_集計表入力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元テスト_集計表入力_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元テスト_集計表入力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元テスト_集計表入力_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元のグループ設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元のグループ設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元のグループ設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元のグループ設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元のグループ設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元のグループ設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 単元の入れ替え_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("単元の入れ替え_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
