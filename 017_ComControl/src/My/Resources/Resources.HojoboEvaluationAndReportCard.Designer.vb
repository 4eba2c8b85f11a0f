Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    Partial Friend Module Resources
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_生活_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_生活_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_生活_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_生活_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_生活_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_生活_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_生活_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_生活_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_生活_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_生活_8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_社会_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_社会_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_社会_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_社会_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_社会_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_社会_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_社会_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_社会_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_社会_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_社会_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_社会_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_社会_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_社会_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_社会_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_社会_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_社会_8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_算数_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_算数_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_算数_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_算数_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_算数_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_算数_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_算数_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_算数_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_算数_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_算数_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_算数_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_算数_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_算数_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_算数_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_算数_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_算数_8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_英語_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_英語_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_英語_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_英語_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_英語_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_英語_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_英語_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_英語_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_英語_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_英語_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_英語_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_英語_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_英語_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_英語_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_英語_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_英語_8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_道徳_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_道徳_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_道徳_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_道徳_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_道徳_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_道徳_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_道徳_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_道徳_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_道徳_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_道徳_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_道徳_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_道徳_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_道徳_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_道徳_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_道徳_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_道徳_8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_音楽_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_音楽_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_音楽_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_音楽_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_音楽_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_音楽_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_音楽_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_音楽_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_音楽_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_音楽_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_音楽_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_音楽_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_音楽_7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_音楽_7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表エリア背景_音楽_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表エリア背景_音楽_8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表示ONOFF_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表示ONOFF_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表示ONOFF_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表示ONOFF_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 表示ONOFF_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("表示ONOFF_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿の設定_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿の設定_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿の設定_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿一覧_単元別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿一覧_単元別_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿一覧_単元別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿一覧_単元別_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿一覧_単元別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿一覧_単元別_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿一覧_観点別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿一覧_観点別_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿一覧_観点別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿一覧_観点別_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 補助簿一覧_観点別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("補助簿一覧_観点別_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 観点の編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("観点の編集_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 観点の編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("観点の編集_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 観点の編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("観点の編集_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 設定のクリア_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("設定のクリア_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 設定のクリア_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("設定のクリア_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 設定のクリア_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("設定のクリア_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 設定の書出_読込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("設定の書出_読込_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 設定の書出_読込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("設定の書出_読込_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 設定の書出_読込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("設定の書出_読込_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_単元別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_単元別_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_単元別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_単元別_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_単元別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_単元別_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_観点別_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_観点別_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_観点別_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_観点別_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 診断文の編集_観点別_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("診断文の編集_観点別_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価基準の設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価基準の設定_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価基準の設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価基準の設定_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価基準の設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価基準の設定_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価項目のクリア_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価項目のクリア_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価項目のクリア_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価項目のクリア_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価項目のクリア_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価項目のクリア_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価項目の一括設定_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価項目の一括設定_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価項目の一括設定_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価項目の一括設定_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 評価項目の一括設定_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("評価項目の一括設定_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 身体体力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("身体体力_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 身体体力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("身体体力_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 身体体力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("身体体力_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の印刷_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の印刷_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の印刷_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の印刷_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の印刷_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の印刷_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の成績の入力_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の成績の入力_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の成績の入力_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の成績の入力_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の成績の入力_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の成績の入力_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の成績の入力_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の成績の入力_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の書式の取込_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の書式の取込_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の書式の取込_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の書式の取込_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property 通知表の書式の取込_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("通知表の書式の取込_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
