' Plain stand-ins for a handheld's devices that a desktop lacks: the soft keyboard
' (Microsoft.WindowsCE.Forms.InputPanel) and the display rotation state
' (Microsoft.WindowsMobile.Status.SystemState). The keyboard never shows; the rotation never changes.
Imports System.ComponentModel

Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace Microsoft.WindowsMobile.Status

    Public Enum SystemProperty
        DisplayRotation
    End Enum

    Public Class SystemState
        Public ReadOnly [Property] As SystemProperty

        Public Event Changed(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New(ByVal [property] As SystemProperty)
            Me.Property = [property]
        End Sub
    End Class

End Namespace
