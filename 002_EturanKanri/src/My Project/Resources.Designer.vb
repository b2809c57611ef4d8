' ボタンの画像(Resources.resx)。画像はすべて空白の仮の画像(blank.png)。

Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("EturanKanri.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_水028_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_水028_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_水030_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_水030_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_水032_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_水032_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_水033_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_水033_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_水044_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_水044_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_水055_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_水055_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_緑055_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_緑055_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_青033_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_青033_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_青044_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_青044_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_青045_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_青045_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_青049_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_青049_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 管理ボタン背景_青053_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("管理ボタン背景_青053_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PC() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PC"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_stop"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property カレンダー() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("カレンダー"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ファイル() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ファイル"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property プリンタ() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("プリンタ"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 取り込み() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("取り込み"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 戻る小() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("戻る小"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 更新() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("更新"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 検索小() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("検索小"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 試食() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("試食"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 選択() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("選択"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ＦＤ() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ＦＤ"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
