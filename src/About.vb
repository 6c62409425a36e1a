' Builds the form's controls by calling InitializeComponent when the form is constructed.
Partial Public Class frmAbout
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
