''' <summary>
''' Button whose image and size are set through methods, as the form designers call them.
''' </summary>
Public Class CustomButton
    Inherits System.Windows.Forms.Button

    Public Sub ApplyImage(image As Image)
        Me.Image = image
    End Sub

    Public Sub ApplySize(size As Size)
        Me.Size = size
    End Sub

End Class
