''' <summary>
''' Images of the Delete, Move down and Move up commands: blank placeholders.
''' </summary>
Friend NotInheritable Class Resources2

    Private Sub New()
    End Sub

    Public Shared Function GetBitmap1() As Image
        Return New Bitmap(16, 16)
    End Function

    Public Shared Function GetBitmap2() As Image
        Return New Bitmap(16, 16)
    End Function

    Public Shared Function GetBitmap3() As Image
        Return New Bitmap(16, 16)
    End Function

End Class
