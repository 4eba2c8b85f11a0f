Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property 通知表の書式の選択_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の書式の選択_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 通知表の書式の選択_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の書式の選択_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 通知表の書式の選択_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の書式の選択_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 通知表評価の貼り付け_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表評価の貼り付け_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 通知表評価の貼り付け_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表評価の貼り付け_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 通知表評価の貼り付け_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表評価の貼り付け_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_クラス別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_クラス別_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_クラス別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_クラス別_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_クラス別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_クラス別_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_全校管理_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_全校管理_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_全校管理_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_全校管理_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_全校管理_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_全校管理_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案_全校管理_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案_全校管理_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案今日_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案今日_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案今日_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案今日_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案今日_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案今日_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案年間指導計画作成の公開20230726_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案年間指導計画作成の公開20230726_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案年間指導計画作成の公開20230726_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案年間指導計画作成の公開20230726_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案年間指導計画作成の公開20230726_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案年間指導計画作成の公開20230726_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案年間指導計画作成の書出読込20230726_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案年間指導計画作成の書出読込20230726_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案年間指導計画作成の書出読込20230726_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案年間指導計画作成の書出読込20230726_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案年間指導計画作成の書出読込20230726_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案年間指導計画作成の書出読込20230726_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案戻る_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案戻る_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案戻る_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案戻る_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案戻る_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案戻る_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案時間割作成20230726_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案時間割作成20230726_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案時間割作成20230726_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案時間割作成20230726_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案時間割作成20230726_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案時間割作成20230726_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案編集_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案編集_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案編集_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案背景", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案詳細設定() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案詳細設定", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案送る_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案送る_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案送る_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案送る_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 週案送る_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("週案送る_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 閉じる_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("閉じる_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 閉じる_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("閉じる_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 閉じる_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("閉じる_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 電話連絡網_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("電話連絡網_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 電話連絡網_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("電話連絡網_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 電話連絡網_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("電話連絡網_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 黒板() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("黒板", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
