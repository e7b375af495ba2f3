''' <summary>
''' Font for the frequency labels. No font file ships, so an installed family is used.
''' </summary>
Public Class CustomFont

    Public Shared Function GetInstance(size As Single, style As FontStyle) As Font
        Return New Font(FontFamily.GenericSansSerif, size, style)
    End Function
End Class
