' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the handheld's soft keyboard, which can't be had
' here. The program only switches it on and off through Enabled; there is no keyboard to show.
Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits System.ComponentModel.Component

        Public Property Enabled() As Boolean

    End Class

End Namespace
