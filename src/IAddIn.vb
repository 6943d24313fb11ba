''' <summary>This interface can be called from the Extension Assemblies</summary>
Public Interface IAddin

    ''' <summary>
    ''' Read-only description of an add-in that an extension assembly provides.
    ''' </summary>
    ReadOnly Property Title() As String
    ReadOnly Property Description() As String
    ReadOnly Property AssemblyDLL() As System.Reflection.Assembly
    ReadOnly Property TypeName() As String
    Function ToString() As String
End Interface
