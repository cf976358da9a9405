' Stand-in for the VBA editor's object model (Microsoft.Vbe.Interop): one component for each module of
' the stand-in Access catalogue, a class module where the file says class="true".
Namespace Microsoft.Vbe.Interop

    Public Enum vbext_ComponentType
        vbext_ct_StdModule = 1
        vbext_ct_ClassModule = 2
    End Enum

    Public Class VBE
        Friend Sub New(ByVal modules As IEnumerable(Of XElement))
            ActiveVBProject = New VBProject With {.VBComponents = modules.Select(Function(m) New VBComponent With {
                .Name = m.@name, .Type = If(m.@class = "true", vbext_ComponentType.vbext_ct_ClassModule, vbext_ComponentType.vbext_ct_StdModule)}).ToList()}
        End Sub

        Public ReadOnly Property ActiveVBProject As VBProject
    End Class

    Public Class VBProject
        Public Property VBComponents As List(Of VBComponent)
    End Class

    Public Class VBComponent
        Public Property Name As String
        Public Property Type As vbext_ComponentType
    End Class

End Namespace
