Namespace My.Resources

    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    Partial Friend Module Resources

        Friend ReadOnly Property 校務支援システム連携_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("校務支援システム連携_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 校務支援行動の記録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("校務支援行動の記録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 校務支援行動の記録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("校務支援行動の記録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 校務支援行動の記録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("校務支援行動の記録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 特活出欠行動_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("特活出欠行動_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 特活出欠行動_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("特活出欠行動_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 特活出欠行動_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("特活出欠行動_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 画面評価基準の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("画面評価基準の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 画面評価基準の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("画面評価基準の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 画面評価基準の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("画面評価基準の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 登録して戻る_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("登録して戻る_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 登録して戻る_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("登録して戻る_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 登録して戻る_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("登録して戻る_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 目標得点_到達率の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("目標得点_到達率の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 目標得点_到達率の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("目標得点_到達率の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 目標得点_到達率の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("目標得点_到達率の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 総合的な学習の時間_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("総合的な学習の時間_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 総合的な学習の時間_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("総合的な学習の時間_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 総合的な学習の時間_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("総合的な学習の時間_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 縮小B20230726_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("縮小B20230726_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 縮小B20230726_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("縮小B20230726_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 縮小B20230726_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("縮小B20230726_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 自作テスト診断文設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("自作テスト診断文設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 自作テスト診断文設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("自作テスト診断文設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 自作テスト診断文設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("自作テスト診断文設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定_全校管理_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定_全校管理_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定_全校管理_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定_全校管理_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定_全校管理_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定_全校管理_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定_全校管理_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定_全校管理_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定今日_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定今日_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定今日_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定今日_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定今日_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定今日_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定戻る_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定戻る_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定戻る_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定戻る_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定戻る_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定戻る_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定編集_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定編集_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定編集_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定表_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定表_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定表_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定表20230726_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定表20230726_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定表20230726_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定表20230726_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定表20230726_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定表20230726_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定送る_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定送る_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定送る_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定送る_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 行事予定送る_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("行事予定送る_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_体育_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_体育_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_体育_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_体育_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_体育_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_体育_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_体育_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_体育_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_体育_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_体育_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_体育_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_体育_6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_体育_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_体育_7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_体育_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_体育_8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_共通() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_共通", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_図工_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_図工_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_図工_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_図工_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_図工_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_図工_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_図工_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_図工_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_図工_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_図工_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_図工_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_図工_6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_図工_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_図工_7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_図工_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_図工_8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_国語_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_国語_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_国語_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_国語_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_国語_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_国語_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_国語_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_国語_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_国語_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_国語_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_国語_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_国語_6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_国語_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_国語_7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_国語_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_国語_8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_家庭_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_家庭_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_家庭_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_家庭_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_家庭_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_家庭_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_家庭_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_家庭_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_家庭_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_家庭_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_家庭_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_家庭_6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_家庭_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_家庭_7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_家庭_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_家庭_8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_教科なし_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_教科なし_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_教科なし_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_教科なし_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_教科なし_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_教科なし_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_教科なし_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_教科なし_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_教科なし_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_教科なし_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_教科なし_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_教科なし_6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_教科なし_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_教科なし_7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_教科なし_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_教科なし_8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_理科_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_理科_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_理科_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_理科_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_理科_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_理科_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_理科_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_理科_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_理科_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_理科_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_理科_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_理科_6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_理科_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_理科_7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_理科_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_理科_8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_生活_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_生活_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_生活_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_生活_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表エリア背景_生活_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_生活_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
