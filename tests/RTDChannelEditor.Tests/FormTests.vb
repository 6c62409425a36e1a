' The jobs that run through the windows, as the program builds them. They need a display and
' open no modal window.
Public Class FormTests

    Private Shared ReadOnly Settings As Global.RTDChannelEditor.My.MySettings = Global.RTDChannelEditor.My.MySettings.Default
    Private Const SavedWidths As String = "100|101|102|103|104|105|106|107"

    ''' <summary>
    ''' NeedUpgrade is set first: on a first start Upgrade() would reset the other settings.
    ''' </summary>
    Private Shared Function ShowMain(country As String, showRawData As Boolean) As frmMain
        Settings.NeedUpgrade = False
        Settings.Country = country
        Settings.ShowRawData = showRawData
        Settings.ColumnWidths = SavedWidths
        Dim form As New frmMain()
        form.Show()
        Return form
    End Function

    Private Shared Function CheckedCountries(form As frmMain) As String()
        Return form.CountryToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem)().Where(Function(i) i.Checked).Select(Function(i) i.Text).ToArray()
    End Function

    Private Shared Function ColumnWidths(form As frmMain) As String
        Return String.Join("|", form.RawData.DataGridView.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Width))
    End Function

    <Fact>
    Public Sub Start_ShowsTitleAndRestoresCountryRawDataAndColumnWidths()
        Dim form As frmMain = ShowMain("AUSTRALIA", True)

        Assert.Equal("RTD Channel Editor " & GetType(frmMain).Assembly.GetName().Version.ToString(3), form.Text)
        Assert.Equal(CountriesEnum.AUSTRALIA, CountryChannelTable.GetCountry())
        Assert.Equal({"AUSTRALIA"}, CheckedCountries(form))
        Assert.True(form.RawData.Visible)
        Assert.Equal(SavedWidths, ColumnWidths(form))
        form.Close()

        form = ShowMain("", False)
        Assert.Equal(CountriesEnum.ITALY, CountryChannelTable.GetCountry())
        Assert.False(form.RawData.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub Country_ClickLoadsThatTableAndChecksOnlyItsItem()
        Dim form As frmMain = ShowMain("ITALY", False)

        form.CountryToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "AUSTRALIA").PerformClick()

        Assert.Equal(CountriesEnum.AUSTRALIA, CountryChannelTable.GetCountry())
        Assert.Equal(6, CountryChannelTable.LookupChannelNumber(177500000))
        Assert.Equal({"AUSTRALIA"}, CheckedCountries(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub Exit_SavesCountryByNameAndColumnWidths()
        Dim form As frmMain = ShowMain("SPAIN", False)
        form.NumberDataGridViewTextBoxColumn.Width = 120
        Dim widths As String = ColumnWidths(form)
        Settings.Country = ""
        Settings.ColumnWidths = ""
        Settings.Save()

        form.Close()

        Settings.Reload()
        Assert.Equal("SPAIN", Settings.Country)
        Assert.Equal(widths, Settings.ColumnWidths)
        Assert.Equal(8, widths.Split("|"c).Length)
    End Sub

    <Fact>
    Public Sub About_ShowsTheTextFilledWithNameVersionAndLink()
        Dim name As Reflection.AssemblyName = GetType(frmAbout).Assembly.GetName()
        ' A missing resource would open a modal error report, so it is checked first.
        Assert.NotNull(GetType(frmAbout).Assembly.GetManifestResourceStream("RTDChannelEditor.aboutbox.txt"))

        Using form As New frmAbout()
            form.Show()
            Dim text As String = form.LinkLabel.Text

            Assert.StartsWith(name.Name, text)
            Assert.Contains("Version " & name.Version.ToString(3) & ", revision " & name.Version.Revision, text)
            Assert.Equal(text.IndexOf("www.url"), form.LinkLabel.LinkArea.Start)
            Assert.Equal("www.url", text.Substring(form.LinkLabel.LinkArea.Start, form.LinkLabel.LinkArea.Length))
        End Using
    End Sub

    <Fact>
    Public Sub ErrorReport_ShowsTheMessageUnderTheAppTitle()
        Using form As New PreviewForm()
            form.SetMessageText("An ERROR occured!")
            form.Show()

            Assert.StartsWith(form.GetAppTitle() & " - ", form.Text)
            Assert.Equal(Global.RTDChannelEditor.My.Resources.ExportResult, form.lblEtichetta.Text)
            Assert.Equal("An ERROR occured!", form.GetMessageText())
        End Using
    End Sub

End Class
