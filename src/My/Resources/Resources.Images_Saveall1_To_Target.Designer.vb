Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  Lớp resource có kiểu mạnh, dùng để tra cứu chuỗi đã bản địa hóa, v.v...
    '''</summary>
    Partial Public Module Resources
        
        
        Public ReadOnly Property saveall1() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("saveall1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property scart() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("scart", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property schedule() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("schedule", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property schedule1() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("schedule1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property screw_green() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("screw_green", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property screw_Red() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("screw_Red", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property search_folder() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("search_folder", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property search_in_list() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("search_in_list", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property search_in_list1() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("search_in_list1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property search_property() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("search_property", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property search_property_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_property_48px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        Public ReadOnly Property selectdata_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("selectdata_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        Public ReadOnly Property Send_File_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Send_File_48px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        Public ReadOnly Property services() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("services", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property Services_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Services_48px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        Public ReadOnly Property services1() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("services1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property services2() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("services2", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property shipmentawaiting() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("shipmentawaiting", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property shipmentawaiting1() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("shipmentawaiting1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property shopping_barcode() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("shopping_barcode", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property shopping_barcode1() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("shopping_barcode1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property show() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("show", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property show_property_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("show_property_48px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        Public ReadOnly Property snapdeletelist() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("snapdeletelist", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property spreadsheet() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("spreadsheet", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property step_ng_red() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("step_ng_red", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property step_ok_green() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("step_ok_green", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property step_run_yellow() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("step_run_yellow", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property subtract() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("subtract", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property switchtimescalesto() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("switchtimescalesto", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property synchronize() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("synchronize", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Public ReadOnly Property target() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("target", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
    End Module
End Namespace
