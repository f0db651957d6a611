Option Strict On
Option Explicit On



'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Class Tool_Driver_Language
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    Friend Sub New()
        MyBase.New()
    End Sub
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TELVIRIX.Tool_Driver_Language", GetType(Tool_Driver_Language).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_1() As String
        Get
            Return ResourceManager.GetString("BLE_Status_1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_10() As String
        Get
            Return ResourceManager.GetString("BLE_Status_10", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_11() As String
        Get
            Return ResourceManager.GetString("BLE_Status_11", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_12() As String
        Get
            Return ResourceManager.GetString("BLE_Status_12", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_13() As String
        Get
            Return ResourceManager.GetString("BLE_Status_13", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_2() As String
        Get
            Return ResourceManager.GetString("BLE_Status_2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_3() As String
        Get
            Return ResourceManager.GetString("BLE_Status_3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_4() As String
        Get
            Return ResourceManager.GetString("BLE_Status_4", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_5() As String
        Get
            Return ResourceManager.GetString("BLE_Status_5", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_6() As String
        Get
            Return ResourceManager.GetString("BLE_Status_6", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_7() As String
        Get
            Return ResourceManager.GetString("BLE_Status_7", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_8() As String
        Get
            Return ResourceManager.GetString("BLE_Status_8", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property BLE_Status_9() As String
        Get
            Return ResourceManager.GetString("BLE_Status_9", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property Status_Value_1() As String
        Get
            Return ResourceManager.GetString("Status_Value_1", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property Status_Value_2() As String
        Get
            Return ResourceManager.GetString("Status_Value_2", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property Status_Value_3() As String
        Get
            Return ResourceManager.GetString("Status_Value_3", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property Status_Value_4() As String
        Get
            Return ResourceManager.GetString("Status_Value_4", resourceCulture)
        End Get
    End Property
End Class
