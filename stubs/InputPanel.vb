' Stand-in for Microsoft.WindowsCE.Forms (the Windows CE device's soft keyboard, not available
' on the desktop). Only the member the program calls: Enabled, kept as a plain flag; no keyboard shows.
Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Public Property Enabled As Boolean
    End Class
End Namespace
