Namespace My.Resources

    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    Partial Friend Module Resources

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間成績推移シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間成績推移シート_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間成績推移シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間成績推移シート_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間成績推移シート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間成績推移シート_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間指導計画_全校管理_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間指導計画_全校管理_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間指導計画_全校管理_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間指導計画_全校管理_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間指導計画_全校管理_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間指導計画_全校管理_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間指導計画作成20230726_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間指導計画作成20230726_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間指導計画作成20230726_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間指導計画作成20230726_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 年間指導計画作成20230726_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("年間指導計画作成20230726_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 座席表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("座席表_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 座席表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("座席表_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 座席表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("座席表_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 形成プリント_国語算数_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("形成プリント_国語算数_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 形成プリント_国語算数_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("形成プリント_国語算数_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 形成プリント_国語算数_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("形成プリント_国語算数_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点_通知表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点_通知表_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点_通知表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点_通知表_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点_通知表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点_通知表_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点入力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点入力_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点入力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点入力_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点入力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点入力_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点集計_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点集計_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点集計_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点集計_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点集計_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点集計_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点集計表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点集計表_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点集計表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点集計表_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 得点集計表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("得点集計表_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績分布表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績分布表_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績分布表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績分布表_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績分布表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績分布表_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績分析_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績分析_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績分析_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績分析_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績分析_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績分析_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績相関シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績相関シート_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績相関シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績相関シート_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績相関シート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績相関シート_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績相関シート_プレテスト用_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績相関シート_プレテスト用_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績相関シート_プレテスト用_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績相関シート_プレテスト用_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績相関シート_プレテスト用_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績相関シート_プレテスト用_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績管理_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績管理_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績管理_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績管理_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_単元別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_単元別_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_単元別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_単元別_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_単元別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_単元別_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_観点別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_観点別_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_観点別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_観点別_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績診断シート_観点別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績診断シート_観点別_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績集計_分析_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績集計_分析_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績集計_分析_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績集計_分析_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 成績集計_分析_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("成績集計_分析_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 戻す_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("戻す_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 戻す_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("戻す_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 戻す_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("戻す_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 戻る_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("戻る_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 戻る_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("戻る_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 戻る_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("戻る_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 拡大B20230726_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("拡大B20230726_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 拡大B20230726_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("拡大B20230726_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 拡大B20230726_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("拡大B20230726_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 指導要録_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("指導要録_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 指導要録_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("指導要録_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 指導要録_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("指導要録_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 指導要録用資料の作成_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("指導要録用資料の作成_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 指導要録用資料の作成_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("指導要録用資料の作成_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 指導要録用資料の作成_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("指導要録用資料の作成_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 掲示板背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("掲示板背景", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 教科書の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("教科書の設定_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 教科書の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("教科書の設定_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 教科書の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("教科書の設定_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集へ登録_全文_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集へ登録_全文_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集へ登録_全文_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集へ登録_全文_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集へ登録_全文_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集へ登録_全文_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集へ登録_選択_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集へ登録_選択_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集へ登録_選択_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集へ登録_選択_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集へ登録_選択_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集へ登録_選択_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集を開く_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集を開く_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集を開く_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集を開く_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 文例集を開く_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("文例集を開く_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 日常の記録_所見用_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("日常の記録_所見用_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 日常の記録_所見用_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("日常の記録_所見用_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 日常の記録_所見用_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("日常の記録_所見用_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時数一覧表_クラス別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時数一覧表_クラス別_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時数一覧表_クラス別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時数一覧表_クラス別_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時数一覧表_クラス別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時数一覧表_クラス別_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の新規作成_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の新規作成_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の新規作成_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の新規作成_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の新規作成_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の新規作成_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の新規作成_w123px_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の新規作成_w123px_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の新規作成_w123px_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の新規作成_w123px_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の新規作成_w123px_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の新規作成_w123px_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の設定_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の設定_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の設定_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の詳細設定_w123px_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の詳細設定_w123px_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の詳細設定_w123px_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の詳細設定_w123px_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 時間割の詳細設定_w123px_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("時間割の詳細設定_w123px_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 未設定に戻す_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("未設定に戻す_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 未設定に戻す_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("未設定に戻す_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 未設定に戻す_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("未設定に戻す_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 校務支援システム連携_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("校務支援システム連携_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 校務支援システム連携_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("校務支援システム連携_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
