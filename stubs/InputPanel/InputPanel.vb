' Stand-in for the handheld's on-screen keyboard panel (Microsoft.WindowsCE.Forms.InputPanel), a
' device part that is not served for the desktop. It keeps only what frmOptions calls: New and
' Enabled, which here only records whether the panel was asked to show.
Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Public Enabled As Boolean
    End Class
End Namespace
