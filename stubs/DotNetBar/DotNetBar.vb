' Stand-in for DevComponents DotNetBar, a commercial Windows Forms control suite that no package
' registry serves. It holds only what Win manager uses: Office2007Form is a plain Form, and
' StyleManager a component that styles nothing.
Namespace DevComponents.DotNetBar

    Public Class Office2007Form
        Inherits System.Windows.Forms.Form
    End Class

    Public Class StyleManager
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace
