Namespace My.Resources

    ' The strongly typed access to My Project\Resources.resx: the row preview's blank image (YL)
    ' and the digit glyphs _0 to _9, the blank digit _10 and the decimal point _11.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MiniLED_Display升级软件.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property YL() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("YL"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_0"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_3"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_4"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_5"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _6() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_6"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _7() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_7"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _8() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_8"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _9() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_9"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _10() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_10"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _11() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_11"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
