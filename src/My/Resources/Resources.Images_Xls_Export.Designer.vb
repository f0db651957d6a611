Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Public Module Resources

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property xls_export() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("xls_export", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property 千库网_科技感大数据蓝色简约商务_背景编号6108238() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("千库网-科技感大数据蓝色简约商务_背景编号_6108238", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Public ReadOnly Property 浅蓝渐变() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("浅蓝渐变", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Public ReadOnly Property 科技蓝色背景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("科技蓝色背景", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
