' The shared part of Start_Tool_Work (Standard_Runtime and Multi_Runtime): a tool driver is an
' assembly loaded by file (StartupPath\Tool_Driver\<tool type>.dll) whose class Tool_Driver.Tool is
' created with the tool's settings; its events (Connected, Disconnected, Enable, Disable, Data, Closed,
' Job_Aborted, Starting_Conditions_Finished, Starting_Conditions_Unfinished, Supplier_Code_Error, each
' an EventHandler whose sender is the data array) are joined to the runtime's Tool_<place>_<event>_Event.
Imports System.IO
Imports System.Reflection

Friend Module Tool_Driver_Loader

    Friend Const Tool_Driver_Folder As String = "Tool_Driver"
    Friend Const Tool_Driver_Type_Name As String = "Tool_Driver.Tool"

    Friend ReadOnly Tool_Event_Kinds() As String = {"Connected", "Disconnected", "Enable", "Disable", "Data", "Closed", "Job_Aborted", "Starting_Conditions_Finished", "Starting_Conditions_Unfinished", "Supplier_Code_Error"}

    Friend Function Tool_Driver_File(ByVal Driver_Name As String) As String
        Return Path.Combine(Application.StartupPath, Tool_Driver_Folder, Driver_Name & ".dll")
    End Function

    ''' <summary>
    ''' Loads the driver assembly of a tool type and creates its Tool_Driver.Tool with the given
    ''' constructor arguments. Returns Nothing when the file or the type is missing.
    ''' </summary>
    Friend Function Create_Tool_Driver(ByVal Driver_Name As String, ByVal Settings() As Object) As Object
        Dim File_Name As String = Tool_Driver_File(Driver_Name)
        If Not File.Exists(File_Name) Then Return Nothing
        Dim Driver_Assembly As Object = Main_Device_Settings.LoadAssemblyFile(File_Name)
        Dim Driver_Type As Type = Main_Device_Settings.GetAssemblyType(Driver_Assembly, Tool_Driver_Type_Name)
        If Driver_Type Is Nothing Then Return Nothing
        Return Activator.CreateInstance(Driver_Type, Settings)
    End Function

    ''' <summary>
    ''' Joins each driver event to Runtime.Tool_(Place+1)_(event)_Event where both exist. Returns
    ''' how many were joined.
    ''' </summary>
    Friend Function Join_Tool_Events(ByVal Driver As Object, ByVal Runtime As Object, ByVal Place As Integer) As Integer
        Dim Joined As Integer = 0
        Dim Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        For Each Kind As String In Tool_Event_Kinds
            Dim Event_Info As EventInfo = Driver.GetType().GetEvent(Kind, Flags)
            Dim Handler As MethodInfo = Runtime.GetType().GetMethod("Tool_" & (Place + 1).ToString() & "_" & Kind & "_Event", Flags)
            If Event_Info Is Nothing OrElse Handler Is Nothing Then Continue For
            Main_Device_Settings.AddEventInfoHandler(Event_Info, Driver, [Delegate].CreateDelegate(Event_Info.EventHandlerType, Runtime, Handler))
            Joined += 1
        Next
        Return Joined
    End Function

End Module
