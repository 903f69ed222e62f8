' Stand-in for SOLIDWORKS' interop types (SolidWorks.Interop.sldworks), so that the add-in builds
' without SOLIDWORKS. It holds only the members that the project's code calls. With SOLIDWORKS
' installed, reference its interop assemblies instead of this project.
Imports System.Windows.Forms

Namespace Global.SolidWorks.Interop.sldworks

    Public Class SldWorks

        ''' <summary>A task pane view: a plain form titled with the tooltip. The icon is not shown.</summary>
        Public Function CreateTaskpaneView2(Bitmap As String, ToolTip As String) As TaskpaneView
            Return New TaskpaneView(ToolTip)
        End Function

    End Class

    Public Class TaskpaneView

        Private ReadOnly form As Form

        Friend Sub New(title As String)
            form = New Form With {.Text = title}
        End Sub

        ''' <summary>Shows the window of this process whose handle is given in the form.</summary>
        Public Function DisplayWindowFromHandlex64(Handle As Long) As Boolean
            Dim window = Control.FromHandle(New IntPtr(Handle))
            window.Dock = DockStyle.Fill
            form.Controls.Add(window)
            form.Show()
            Return True
        End Function

        Public Function DeleteView() As Boolean
            form.Close()
            Return True
        End Function

    End Class

End Namespace
