Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    Partial Public Module Resources

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_file_16px() As System.Drawing.Bitmap
            Get

                Dim obj As Object = ResourceManager.GetObject("add-file_16px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_file_48px() As System.Drawing.Bitmap
            Get

                Dim obj As Object = ResourceManager.GetObject("add-file_48px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_file1() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-file1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_node() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-node", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_property() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-property", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_property1() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-property1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_property2() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-property2", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_property3() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-property3", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_subnode() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-subnode", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_subnode1() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-subnode1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_user_group_man_man() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-user-group-man-man", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_user_male() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-user-male", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_user_male_16px() As System.Drawing.Bitmap
            Get

                Dim obj As Object = ResourceManager.GetObject("add-user-male_16px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property add_user_male1() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("add-user-male1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property admin_settings_male() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("admin-settings-male", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property admin_settings_male1() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("admin-settings-male1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property administrator_male() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("administrator-male", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property administrator_male1() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("administrator-male1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property alignverticalleft() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("alignverticalleft", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property apply_32x32() As System.Drawing.Bitmap
            Get

                Dim obj As Object = ResourceManager.GetObject("apply_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_16px() As System.Drawing.Bitmap
            Get

                Dim obj As Object = ResourceManager.GetObject("audio_16px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property automation_b() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("automation_b", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property back_arrow() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("back_arrow", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property barcode_b() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("barcode_b", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property barcode_scanner_16px() As System.Drawing.Bitmap
            Get

                Dim obj As Object = ResourceManager.GetObject("barcode-scanner_16px", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property barcodeshowtext() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("barcodeshowtext", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property battery_level() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("battery_level", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property black_circle() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("black_circle", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property blue_circle() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("blue_circle", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property BMS_Logo() As System.Drawing.Bitmap
            Get

                Dim obj As Object = ResourceManager.GetObject("BMS_Logo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property bo_audit_changehistory() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("bo_audit_changehistory", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type DevExpress.Utils.Svg.SvgImage.
        '''</summary>
        Public ReadOnly Property bo_audit_changehistory1() As DevExpress.Utils.Svg.SvgImage
            Get

                Dim obj As Object = ResourceManager.GetObject("bo_audit_changehistory1", resourceCulture)
                Return CType(obj, DevExpress.Utils.Svg.SvgImage)

            End Get
        End Property

    End Module
End Namespace
