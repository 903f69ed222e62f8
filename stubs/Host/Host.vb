' Stand-in host: does SOLIDWORKS' part of loading the add-in and no more. It creates the stand-in
' SldWorks, connects the add-in, runs the message loop while its task pane is open, then
' disconnects the add-in. SOLIDWORKS itself is not rebuilt here.
Imports System.Windows.Forms

Module Host

    <STAThread()>
    Sub Main()
        Dim app As New SolidWorks.Interop.sldworks.SldWorks()
        Dim addin As New Part_Number_Generation_Tool.PartNumberAddin()
        addin.ConnectToSW(app, 0)
        ' The task pane is the form that ConnectToSW opened.
        Application.Run(Application.OpenForms(0))
        addin.DisconnectFromSW()
    End Sub

End Module
