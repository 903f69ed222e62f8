' Stand-in for SOLIDWORKS' interop types (SolidWorks.Interop.sldworks), so that the add-in builds
' without SOLIDWORKS. It holds only the members that the project's code calls. With SOLIDWORKS
' installed, reference its interop assemblies instead of this project.
Namespace Global.SolidWorks.Interop.sldworks

    Public Class SldWorks
    End Class

End Namespace
