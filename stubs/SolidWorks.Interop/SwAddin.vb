' Stand-in for SOLIDWORKS' add-in interface (SolidWorks.Interop.swpublished), so that the add-in
' builds without SOLIDWORKS. With SOLIDWORKS installed, reference its interop assemblies instead.
Namespace Global.SolidWorks.Interop.swpublished

    Public Interface SwAddin
        Function ConnectToSW(ThisSW As Object, Cookie As Integer) As Boolean
        Function DisconnectFromSW() As Boolean
    End Interface

End Namespace
