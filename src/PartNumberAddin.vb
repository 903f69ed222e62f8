Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Windows.Forms.Integration
Imports Microsoft.Win32
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swpublished

''' <summary>
''' The add-in that SOLIDWORKS loads: it shows the Sollalio control in a task pane.
''' </summary>
<ComVisible(True), Guid(PartNumberAddin.AddinGuid)>
Public Class PartNumberAddin
    Implements SwAddin

    ''' <summary>
    ''' Shows a Sollalio WPF control in a SOLIDWORKS task pane and records the add-in under HKLM.
    ''' ConnectToSW wraps the control in an ElementHost and passes the host's window handle to a new
    ''' task pane view. That view is kept so DisconnectFromSW can delete it.
    ''' </summary>
    Friend Const AddinGuid As String = "f7f2bb8a-c7f0-4034-b91a-e08336233f9d"
    ''' <summary>
    ''' The GUID is wrapped in braces here, and it is the same GUID as the class's Guid attribute.
    ''' </summary>
    Private Const AddinKey As String = "SOFTWARE\SolidWorks\Addins\{" & AddinGuid & "}"
    Private Const Title As String = "Part Number Generation Tool"

    Private swApp As SldWorks
    Private taskpaneView As TaskpaneView

    Public Function ConnectToSW(ThisSW As Object, Cookie As Integer) As Boolean Implements SwAddin.ConnectToSW
        swApp = ThisSW
        Dim pane As New Sollalio()
        pane.getSwApp(swApp)
        Dim host As New ElementHost With {.Child = pane, .Dock = DockStyle.Fill}
        taskpaneView = swApp.CreateTaskpaneView2("", Title)
        ' Reading Handle creates the host's window, which the pane then displays.
        taskpaneView.DisplayWindowFromHandlex64(host.Handle.ToInt64())
        Return True
    End Function

    Public Function DisconnectFromSW() As Boolean Implements SwAddin.DisconnectFromSW
        taskpaneView.DeleteView()
        Return True
    End Function

    <ComRegisterFunction()>
    Public Shared Sub RegisterFunction(t As Type)
        Using key = Registry.LocalMachine.CreateSubKey(AddinKey)
            key.SetValue("Title", Title)
            key.SetValue("Description", "Keeps the part-number settings in a task pane.")
        End Using
    End Sub

    <ComUnregisterFunction()>
    Public Shared Sub UnregisterFunction(t As Type)
        ' False means a missing key raises no exception, so unregistering twice still succeeds.
        Registry.LocalMachine.DeleteSubKey(AddinKey, False)
    End Sub

End Class
