Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    Partial Public Module Resources

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property customer_g() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("customer_g", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property customer_w() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("customer_w", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property data_grid__b() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("data_grid__b", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property database_administrator() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("database_administrator", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property database_administrator_16px() As System.Drawing.Bitmap
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("database_administrator_16px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property database_administrator1() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("database_administrator1", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property database_black() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("database_black", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property Database_G() As System.Drawing.Bitmap
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("Database_G", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property database_green() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("database_green", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property Database_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("Database_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property date_time() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("date_time", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property deferred() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("deferred", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property del() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("del", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_document() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_document", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property Delete_Document_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("Delete_Document_48px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_document1() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_document1", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_document2() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_document2", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_file() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_file", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_file_16px() As System.Drawing.Bitmap
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_file_16px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_file1() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_file1", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_node() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_node", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_subnode() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_subnode", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property delete_trash() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("delete_trash", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property denied() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("denied", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property denied_16px() As System.Drawing.Bitmap
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("denied_16px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property denied1() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("denied1", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Drawing.Bitmap 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property descending_sorting_16px() As System.Drawing.Bitmap
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("descending_sorting_16px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property device_manager() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("device_manager", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property device_manager1() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("device_manager1", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property device_manager2() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("device_manager2", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        '''<summary>
        '''  查詢 System.Object 類型的當地語系化資源。
        '''</summary>
        Public ReadOnly Property disconnected() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object
                obj = ResourceManager.GetObject("disconnected", resourceCulture)
                Return CType(obj,Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
    End Module
End Namespace
