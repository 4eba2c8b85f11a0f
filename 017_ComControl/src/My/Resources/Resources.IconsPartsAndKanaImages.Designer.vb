Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  I_デフォルト児童 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_デフォルト児童() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_デフォルト児童", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_パワーアップ_通知あり_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_パワーアップ_通知あり_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_パワーアップ_通知あり_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_パワーアップ_通知あり_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_パワーアップ_通知あり_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_パワーアップ_通知あり_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_パワーアップ_通知あり_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_パワーアップ_通知あり_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_パワーアップ_通知あり_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_みまもり_通知あり_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_みまもり_通知あり_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_みまもり_通知あり_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_みまもり_通知あり_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_みまもり_通知あり_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_みまもり_通知あり_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_みまもり_通知あり_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_みまもり_通知あり_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_みまもり_通知あり_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_久留米市 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_久留米市() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_久留米市", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_児童アイコン_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_児童アイコン_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_児童アイコン_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_児童アイコン_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_児童アイコン_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_児童アイコン_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_児童アイコン_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_児童アイコン_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_児童アイコン_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_児童アイコン_4 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_児童アイコン_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_児童アイコン_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_児童アイコン_5 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_児童アイコン_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_児童アイコン_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_児童アイコン_6 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_児童アイコン_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_児童アイコン_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_児童アイコン_未選択 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_児童アイコン_未選択() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_児童アイコン_未選択", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_児童アイコン_枠 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_児童アイコン_枠() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_児童アイコン_枠", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_学級編成サポート_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_学級編成サポート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_学級編成サポート_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_学級編成サポート_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_学級編成サポート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_学級編成サポート_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_学級編成サポート_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_学級編成サポート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_学級編成サポート_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_学級編成サポート_タイトルバー に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_学級編成サポート_タイトルバー() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_学級編成サポート_タイトルバー", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_得点入力_補助簿_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_得点入力_補助簿_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_得点入力_補助簿_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_得点入力_補助簿_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_得点入力_補助簿_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_得点入力_補助簿_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_得点入力_補助簿_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_得点入力_補助簿_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_得点入力_補助簿_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_校務支援システム連携_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_校務支援システム連携_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_校務支援システム連携_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_校務支援システム連携_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_校務支援システム連携_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_校務支援システム連携_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_校務支援システム連携_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_校務支援システム連携_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_校務支援システム連携_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_校務支援システム連携可能_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_校務支援システム連携可能_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_校務支援システム連携可能_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_校務支援システム連携可能_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_校務支援システム連携可能_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_校務支援システム連携可能_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_校務支援システム連携可能_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_校務支援システム連携可能_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_校務支援システム連携可能_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_賞状_カード_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_賞状_カード_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_賞状_カード_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_賞状_カード_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_賞状_カード_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_賞状_カード_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_賞状_カード_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_賞状_カード_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_賞状_カード_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  I_賞状カード_タイトルバー に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property I_賞状カード_タイトルバー() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("I_賞状カード_タイトルバー", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  N年へのステップ_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property N年へのステップ_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N年へのステップ_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  N年へのステップ_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property N年へのステップ_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N年へのステップ_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  N年へのステップ_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property N年へのステップ_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("N年へのステップ_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  O_検索テキストボックス に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property O_検索テキストボックス() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("O_検索テキストボックス", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  O_説明用アバター に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property O_説明用アバター() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("O_説明用アバター", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_ONOFF_小_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_ONOFF_小_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_ONOFF_小_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_ONOFF_小_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_ONOFF_小_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_ONOFF_小_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_コンボボックス三角青 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_コンボボックス三角青() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_コンボボックス三角青", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_タイトルまる_オレンジ に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_タイトルまる_オレンジ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_タイトルまる_オレンジ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_タイトルまる_ブルー に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_タイトルまる_ブルー() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_タイトルまる_ブルー", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_利用手順前送り_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_利用手順前送り_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_利用手順前送り_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_利用手順前送り_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_利用手順前送り_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_利用手順前送り_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_利用手順前送り_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_利用手順前送り_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_利用手順前送り_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_利用手順後送り_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_利用手順後送り_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_利用手順後送り_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_利用手順後送り_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_利用手順後送り_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_利用手順後送り_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  P_利用手順後送り_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property P_利用手順後送り_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("P_利用手順後送り_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  T_個別プリント_お知らせタイトル に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property T_個別プリント_お知らせタイトル() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_個別プリント_お知らせタイトル", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Webサイトで視聴_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Webサイトで視聴_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Webサイトで視聴_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Webサイトで視聴_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Webサイトで視聴_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Webサイトで視聴_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Webサイトで視聴_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Webサイトで視聴_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Webサイトで視聴_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  アイコン_Excel出力 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property アイコン_Excel出力() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("アイコン_Excel出力", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  アイコン_印刷 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property アイコン_印刷() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("アイコン_印刷", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  アバターサンプル に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property アバターサンプル() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("アバターサンプル", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  アバターサンプル_小 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property アバターサンプル_小() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("アバターサンプル_小", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  いいとこみつけ参加_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property いいとこみつけ参加_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("いいとこみつけ参加_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  いいとこみつけ参加_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property いいとこみつけ参加_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("いいとこみつけ参加_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  いいとこみつけ参加_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property いいとこみつけ参加_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("いいとこみつけ参加_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  お問い合わせ_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property お問い合わせ_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("お問い合わせ_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  お問い合わせ_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property お問い合わせ_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("お問い合わせ_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  お問い合わせ_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property お問い合わせ_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("お問い合わせ_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  カテゴリーの設定20230726_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property カテゴリーの設定20230726_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("カテゴリーの設定20230726_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  カテゴリーの設定20230726_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property カテゴリーの設定20230726_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("カテゴリーの設定20230726_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  カテゴリーの設定20230726_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property カテゴリーの設定20230726_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("カテゴリーの設定20230726_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  キャンセル_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property キャンセル_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("キャンセル_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  キャンセル_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property キャンセル_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("キャンセル_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  キャンセル_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property キャンセル_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("キャンセル_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別学力シート_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別学力シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別学力シート_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別学力シート_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別学力シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別学力シート_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別学力シート_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別学力シート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別学力シート_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別得点集計表_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別得点集計表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別得点集計表_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別得点集計表_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別得点集計表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別得点集計表_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別得点集計表_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別得点集計表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別得点集計表_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別成績_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別成績_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別成績_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別成績_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別成績_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別成績_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別成績_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別成績_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別成績_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別成績_4 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別成績_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別成績_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別成績一覧表_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別成績一覧表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別成績一覧表_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別成績一覧表_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別成績一覧表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別成績一覧表_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クラス別成績一覧表_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クラス別成績一覧表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クラス別成績一覧表_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クリア_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クリア_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クリア_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クリア_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クリア_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クリア_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  クリア_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property クリア_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("クリア_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  コンボボックス三角 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property コンボボックス三角() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("コンボボックス三角", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  コンボボックス上送り_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property コンボボックス上送り_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("コンボボックス上送り_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  コンボボックス上送り_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property コンボボックス上送り_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("コンボボックス上送り_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  コンボボックス上送り_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property コンボボックス上送り_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("コンボボックス上送り_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  コンボボックス下送り_1 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property コンボボックス下送り_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("コンボボックス下送り_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  コンボボックス下送り_2 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property コンボボックス下送り_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("コンボボックス下送り_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  コンボボックス下送り_3 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property コンボボックス下送り_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("コンボボックス下送り_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_クラス別成績 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_クラス別成績() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_クラス別成績", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_データ管理 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_データ管理() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_データ管理", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_パワーアッププリント に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_パワーアッププリント() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_パワーアッププリント", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_マウス用テンキー に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_マウス用テンキー() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_マウス用テンキー", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_みまもりノート に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_みまもりノート() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_みまもりノート", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_個別成績 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_個別成績() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_個別成績", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_児童情報 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_児童情報() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_児童情報", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_全校管理データ作成 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_全校管理データ作成() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_全校管理データ作成", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_名前シール に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_名前シール() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_名前シール", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_基本設定 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_基本設定() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_基本設定", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  タイトルアイコン_学年別成績 に類似した型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property タイトルアイコン_学年別成績() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("タイトルアイコン_学年別成績", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
