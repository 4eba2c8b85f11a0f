Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_座席表() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_座席表", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_得点入力() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_得点入力", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_得点集計() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_得点集計", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_成績分析() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_成績分析", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_校務支援連携() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_校務支援連携", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_行事予定() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_行事予定", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_通知表_指導要録() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_通知表_指導要録", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_週案() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_週案", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タグ_絞込時() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タグ_絞込時", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property タグ_非絞込時() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タグ_非絞込時", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property データ管理_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("データ管理_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property データ管理_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("データ管理_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property データ管理_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("データ管理_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テキスト_ブレス() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テキスト_ブレス", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テストの設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テストの設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テストの設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テストの設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テストの設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テストの設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト得点集計表_単元別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト得点集計表_単元別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト得点集計表_単元別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト得点集計表_単元別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト得点集計表_単元別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト得点集計表_単元別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト得点集計表_観点別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト得点集計表_観点別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト得点集計表_観点別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト得点集計表_観点別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト得点集計表_観点別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト得点集計表_観点別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト評価一覧表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト評価一覧表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト評価一覧表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト評価一覧表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property テスト評価一覧表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("テスト評価一覧表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property パスワード入力() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("パスワード入力", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property パワーアップ_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("パワーアップ_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property パワーアップ_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("パワーアップ_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property パワーアップ_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("パワーアップ_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ひまわり先生の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ひまわり先生の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ひまわり先生の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ひまわり先生の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ひまわり先生の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ひまわり先生の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ひまわり先生終了_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ひまわり先生終了_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ひまわり先生終了_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ひまわり先生終了_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ひまわり先生終了_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ひまわり先生終了_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ひまわり君() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ひまわり君", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ひまわり君吹き出し背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ひまわり君吹き出し背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プリント_テスト得点集計表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プリント_テスト得点集計表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プリント_テスト得点集計表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プリント_テスト得点集計表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プリント_テスト得点集計表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プリント_テスト得点集計表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プリント得点集計表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プリント得点集計表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プリント得点集計表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プリント得点集計表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プリント得点集計表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プリント得点集計表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プレテスト得点集計表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プレテスト得点集計表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プレテスト得点集計表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プレテスト得点集計表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property プレテスト得点集計表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("プレテスト得点集計表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ページ送り送り三角_右_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ページ送り送り三角_右_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ページ送り送り三角_右_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ページ送り送り三角_右_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ページ送り送り三角_右_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ページ送り送り三角_右_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ページ送り送り三角_左_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ページ送り送り三角_左_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ページ送り送り三角_左_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ページ送り送り三角_左_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ページ送り送り三角_左_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ページ送り送り三角_左_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ヘッダー() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ヘッダー", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ヘルプ_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ヘルプ_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ヘルプ_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ヘルプ_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ヘルプ_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ヘルプ_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップOK_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップOK_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップOK_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップOK_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップOK_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップOK_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップキャンセル_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップキャンセル_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップキャンセル_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップキャンセル_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップキャンセル_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップキャンセル_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップ閉じる_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップ閉じる_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップ閉じる_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップ閉じる_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ポップアップ閉じる_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ポップアップ閉じる_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property マウス用テンキー_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("マウス用テンキー_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property マウス用テンキー_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("マウス用テンキー_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property マウス用テンキー_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("マウス用テンキー_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property みまもり_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("みまもり_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property みまもり_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("みまもり_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property みまもり_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("みまもり_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property みまもりノート背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("みまもりノート背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property メインメニュータイトル背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メインメニュータイトル背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property メインメニュー先生選択_先生あり_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メインメニュー先生選択_先生あり_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property メインメニュー先生選択_先生あり_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メインメニュー先生選択_先生あり_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property メインメニュー先生選択_先生あり_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メインメニュー先生選択_先生あり_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property メインメニュー背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メインメニュー背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property メニューに戻る_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューに戻る_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property メニューに戻る_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューに戻る_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property メニューに戻る_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("メニューに戻る_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property レーダーチャートの設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("レーダーチャートの設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property レーダーチャートの設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("レーダーチャートの設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property レーダーチャートの設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("レーダーチャートの設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログアウト_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログアウト_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログアウト_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログアウト_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログアウト_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログアウト_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログインタイトルひまわり() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログインタイトルひまわり", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログインタイトルロゴ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログインタイトルロゴ", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログインタイトル年度() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログインタイトル年度", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログインタイトル背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログインタイトル背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン先生選択A_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン先生選択A_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン先生選択A_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン先生選択A_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン先生選択A_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン先生選択A_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン先生選択B_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン先生選択B_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン先生選択B_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン先生選択B_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン先生選択B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン先生選択B_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ログイン背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ログイン背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 上書きボタン_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("上書きボタン_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 上書きボタン_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("上書きボタン_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
