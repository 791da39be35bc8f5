' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the device's soft keyboard. There is no soft
' keyboard here: Enabled only keeps the value it is given.
Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits System.ComponentModel.Component

        Public Property Enabled() As Boolean
    End Class

End Namespace
