Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property B_学期制学年組の変更_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_学期制学年組の変更_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_学期制学年組の変更_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_学期制学年組の変更_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_学期制学年組の変更_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_学期制学年組の変更_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_左右送り右_ブルー_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_左右送り右_ブルー_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_左右送り右_ブルー_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_左右送り右_ブルー_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_左右送り右_ブルー_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_左右送り右_ブルー_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_左右送り左_ブルー_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_左右送り左_ブルー_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_左右送り左_ブルー_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_左右送り左_ブルー_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_左右送り左_ブルー_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_左右送り左_ブルー_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_年間評価の貼り付け_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_年間評価の貼り付け_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_年間評価の貼り付け_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_年間評価の貼り付け_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_年間評価の貼り付け_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_年間評価の貼り付け_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_座席表の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_座席表の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_座席表の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_座席表の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_座席表の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_座席表の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_形成プリント設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_形成プリント設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_形成プリント設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_形成プリント設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_形成プリント設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_形成プリント設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_クラス別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_クラス別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_クラス別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_クラス別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_クラス別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_クラス別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_個人別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_個人別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_個人別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_個人別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_個人別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_個人別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_学年別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_学年別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_学年別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_学年別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績一覧表_学年別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績一覧表_学年別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績所見の一括出力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績所見の一括出力_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績所見の一括出力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績所見の一括出力_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績所見の一括出力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績所見の一括出力_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_個人別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_個人別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_個人別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_個人別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_個人別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_個人別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_入学年度別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_入学年度別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_入学年度別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_入学年度別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_入学年度別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_入学年度別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_学年別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_学年別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_学年別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_学年別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成績推移シート_学年別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成績推移シート_学年別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成長の記録_道徳_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成長の記録_道徳_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成長の記録_道徳_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成長の記録_道徳_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_成長の記録_道徳_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_成長の記録_道徳_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_戻る_81_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_戻る_81_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_戻る_81_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_戻る_81_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_戻る_81_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_戻る_81_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_所見評価の一括l出力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_所見評価の一括l出力_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_所見評価の一括l出力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_所見評価の一括l出力_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_所見評価の一括l出力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_所見評価の一括l出力_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_投稿する_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_投稿する_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_投稿する_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_投稿する_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_投稿する_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_投稿する_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_投稿する_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_投稿する_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_指導要録用データ作成_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_指導要録用データ作成_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_指導要録用データ作成_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_指導要録用データ作成_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_指導要録用データ作成_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_指導要録用データ作成_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_新規登録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_新規登録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_新規登録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_新規登録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_新規登録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_新規登録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_日常の記録_所見用_専科_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_日常の記録_所見用_専科_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_日常の記録_所見用_専科_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_日常の記録_所見用_専科_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_日常の記録_所見用_専科_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_日常の記録_所見用_専科_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時数の表示_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時数の表示_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時数の表示_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時数の表示_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時数の表示_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時数の表示_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時間割の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時間割の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時間割の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時間割の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時間割の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時間割の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時間割の読込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時間割の読込_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時間割の読込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時間割の読込_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_時間割の読込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_時間割の読込_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索する_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索する_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索する_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索する_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索する_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索する_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索置換B_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索置換B_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索置換B_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索置換B_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_検索置換B_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_検索置換B_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_標準時数_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_標準時数_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_標準時数_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_標準時数_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_標準時数_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_標準時数_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_標準時数の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_標準時数の設定_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_標準時数の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_標準時数の設定_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_標準時数の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_標準時数の設定_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_次へ_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_次へ_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_次へ_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_次へ_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_次へ_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_次へ_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_活動名の編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_活動名の編集_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_活動名の編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_活動名の編集_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_活動名の編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_活動名の編集_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_特活出欠行動の編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_特活出欠行動の編集_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_特活出欠行動の編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_特活出欠行動の編集_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_特活出欠行動の編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_特活出欠行動の編集_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_登録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_登録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_登録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_登録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_登録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_登録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_科目の登録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_科目の登録_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_科目の登録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_科目の登録_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_科目の登録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_科目の登録_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_絞り込み_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_絞り込み_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_絞り込み_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_絞り込み_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
