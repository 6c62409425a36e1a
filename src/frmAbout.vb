Imports System.Reflection
''' <summary>
''' Builds the about box's link label text from an embedded template, filled with the assembly name,
''' three-part version, revision number and a URL; it makes only that URL clickable and opens it
''' when clicked.
''' </summary>
Public Class frmAbout


    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The template's placeholders 0 to 3 receive name, version, revision and URL in that
        ' order.
        LinkLabel.Text = String.Format(EmbeddedResources.LoadFileContent("aboutbox.txt", Nothing), Assembly.GetExecutingAssembly().GetName().Name, Assembly.GetExecutingAssembly().GetName().Version.ToString(3), Assembly.GetExecutingAssembly().GetName().Version.Revision, "www.url")
        ' This string must match the URL formatted in above.
        LinkLabel.LinkArea = New LinkArea(LinkLabel.Text.IndexOf("www.url"), "www.url".Length)
    End Sub

    Private Sub LinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel.LinkClicked
        System.Diagnostics.Process.Start("www.url")
    End Sub
End Class
