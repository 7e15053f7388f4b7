' Stand-in for the handheld's on-screen keyboard (Microsoft.WindowsCE.Forms.InputPanel), a device
' that a desktop does not have. Setting Enabled raises EnabledChanged; Bounds is the keyboard's
' rectangle at the bottom of a 240 by 320 screen.
Imports System.Drawing

Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel

        Private m_enabled As Boolean

        Public Event EnabledChanged As EventHandler

        Public Property Enabled() As Boolean
            Get
                Return m_enabled
            End Get
            Set(ByVal value As Boolean)
                m_enabled = value
                RaiseEvent EnabledChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property Bounds() As Rectangle
            Get
                Return New Rectangle(0, 240, 240, 80)
            End Get
        End Property
    End Class

End Namespace
