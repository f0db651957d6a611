' Starting_Condition_Settings: the language of the resource table its constructor loads, and
' the name of that table.
Partial Public Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The user-interface language the form's texts are looked up in.</summary>
    Private ReadOnly Property Language As String
        Get
            Return System.Threading.Thread.CurrentThread.CurrentUICulture.Name
        End Get
    End Property

    ''' <summary>Names the resource table of a language (in this class's namespace).</summary>
    Private NotInheritable Class Language_Form

        ''' <summary>
        ''' The table "Language_&lt;language&gt;" when the program holds one for that language,
        ''' otherwise the program's shared table "Resources".
        ''' </summary>
        Public Shared Function ReturnRMResXName(Language As String) As String
            Dim Program_Assembly As System.Reflection.Assembly = GetType(Language_Form).Assembly
            Dim Name_Space As String = GetType(Language_Form).Namespace
            Dim Language_Name As String = "Language_" & If(Language, "").Replace("-", "_")
            If Program_Assembly.GetManifestResourceNames().Contains(Name_Space & "." & Language_Name & ".resources") Then
                Return Language_Name
            End If
            Return "Resources"
        End Function

    End Class

End Class
