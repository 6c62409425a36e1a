' The jobs that run through the windows, as the program builds them. They need a display and
' open no modal window.
Public Class FormTests

    ''' <summary>
    ''' This is the program's own default settings object, so values set here are what frmMain reads
    ''' when it starts.
    ''' </summary>
    Private Shared ReadOnly Settings As Global.RTDChannelEditor.My.MySettings = Global.RTDChannelEditor.My.MySettings.Default
    ''' <summary>
    ''' Eight widths, one for each grid column, joined with "|" in the same format ColumnWidths
    ''' produces.
    ''' </summary>
    Private Const SavedWidths As String = "100|101|102|103|104|105|106|107"

    ''' <summary>
    ''' NeedUpgrade is set first: on a first start Upgrade() would reset the other settings.
    ''' </summary>
    Private Shared Function ShowMain(country As String, showRawData As Boolean) As frmMain
        ' Every setting is written before the form is created and shown, so the new form starts
        ' with these values.
        Settings.NeedUpgrade = False
        Settings.Country = country
        Settings.ShowRawData = showRawData
        Settings.ColumnWidths = SavedWidths
        Dim form As New frmMain()
        form.Show()
        Return form
    End Function

    Private Shared Function CheckedCountries(form As frmMain) As String()
        ' Each drop-down entry is cast to ToolStripMenuItem, and the texts of the checked entries
        ' are returned.
        Return form.CountryToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem)().Where(Function(i) i.Checked).Select(Function(i) i.Text).ToArray()
    End Function

    Private Shared Function ColumnWidths(form As frmMain) As String
        ' Widths are taken in column index order and joined with "|", so they can be compared
        ' directly with SavedWidths.
        Return String.Join("|", form.RawData.DataGridView.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Width))
    End Function

    <Fact>
    Public Sub Start_ShowsTitleAndRestoresCountryRawDataAndColumnWidths()
        Dim form As frmMain = ShowMain("AUSTRALIA", True)

        ' The title carries the first three parts of the assembly version.
        Assert.Equal("RTD Channel Editor " & GetType(frmMain).Assembly.GetName().Version.ToString(3), form.Text)
        Assert.Equal(CountriesEnum.AUSTRALIA, CountryChannelTable.GetCountry())
        Assert.Equal({"AUSTRALIA"}, CheckedCountries(form))
        Assert.True(form.RawData.Visible)
        Assert.Equal(SavedWidths, ColumnWidths(form))
        form.Close()

        ' An empty country setting falls back to ITALY, and ShowRawData False leaves the raw data
        ' panel hidden.
        form = ShowMain("", False)
        Assert.Equal(CountriesEnum.ITALY, CountryChannelTable.GetCountry())
        Assert.False(form.RawData.Visible)
        form.Close()
    End Sub

    ''' <summary>
    ''' Loads channels A, B, C and D into the window's list as File > Open does.
    ''' </summary>
    Private Shared Function ShowMainWithChannels() As DataGridView
        Dim grid As DataGridView = ShowMain("ITALY", False).RawData.DataGridView
        ' The header count of 4 matches the four records, so the load succeeds.
        Assert.True(ChannelsOf(grid).LoadFromStream(New MemoryStream(FileBytes(4, Record(1, "A", 0), Record(2, "B", 0), Record(3, "C", 0), Record(4, "D", 0)))))
        ' Resetting the bindings makes the grid show the rows just loaded into the list.
        DirectCast(grid.DataSource, BindingSource).ResetBindings(True)
        Return grid
    End Function

    Private Shared Sub SelectRowsAndClick(grid As DataGridView, button As String, ParamArray rows() As Integer)
        grid.ClearSelection()
        For Each row As Integer In rows
            grid.Rows(row).Selected = True
        Next
        ' Clicks the named ToolStrip1 button, so the form's own handler runs against the current
        ' selection.
        DirectCast(grid.FindForm().Controls("ToolStrip1"), ToolStrip).Items(button).PerformClick()
    End Sub

    Private Shared Function ChannelsOf(grid As DataGridView) As ChannelList
        Return DirectCast(DirectCast(grid.DataSource, BindingSource).DataSource, ChannelList)
    End Function

    ''' <summary>
    ''' Closing asks to save a modified list in a modal box, so the list is marked saved first.
    ''' </summary>
    Private Shared Sub CloseUnsaved(grid As DataGridView)
        ChannelsOf(grid).IsModified = False
        grid.FindForm().Close()
    End Sub

    <Fact>
    Public Sub MoveDownAndUp_MoveTheSelectedChannelsOnly()
        Dim grid As DataGridView = ShowMainWithChannels()

        SelectRowsAndClick(grid, "cmdMoveDown", 1, 2)
        Assert.Equal("ADBC", Names(ChannelsOf(grid)))
        SelectRowsAndClick(grid, "cmdMoveUp", 2, 3)
        Assert.Equal("ABCD", Names(ChannelsOf(grid)))

        ' Rows that are not next to each other are gathered into one block.
        SelectRowsAndClick(grid, "cmdMoveDown", 0, 2)
        ' Removing A and C leaves BD; the block goes in at index 1, one below the topmost selected
        ' row 0, giving BACD.
        Assert.Equal("BACD", Names(ChannelsOf(grid)))
        ' In BACD rows 1 and 3 are A and D; removing them leaves BC, and the block goes in at
        ' index 0, giving ADBC.
        SelectRowsAndClick(grid, "cmdMoveUp", 1, 3)
        Assert.Equal("ADBC", Names(ChannelsOf(grid)))
        CloseUnsaved(grid)
    End Sub

    ''' <summary>
    ''' After Open a click on the current row puts its Number cell in edit mode, with nothing typed.
    ''' </summary>
    <Fact>
    Public Sub MoveDown_WithACellInEditMode_KeepsEachChannelsNumber()
        Dim grid As DataGridView = ShowMainWithChannels()
        grid.CurrentCell = grid(0, 0)
        ' Row 0's Number cell is put in edit mode with its text selected and nothing typed.
        Assert.True(grid.BeginEdit(True))

        SelectRowsAndClick(grid, "cmdMoveDown", 0)

        Assert.Equal("BACD", Names(ChannelsOf(grid)))
        ' The pending edit must not write row 0's old number into the channel that moves there:
        ' numbers follow their channels, giving 2, 1, 3, 4 for BACD.
        Assert.Equal({2, 1, 3, 4}, ChannelsOf(grid).Select(Function(c) CInt(c.Number)))
        CloseUnsaved(grid)
    End Sub

    <Fact>
    Public Sub CopyPaste_EachPasteInsertsItsOwnCopiesAboveTheSelectedRow()
        Dim grid As DataGridView = ShowMainWithChannels()
        Dim list As ChannelList = ChannelsOf(grid)

        SelectRowsAndClick(grid, "cmdCopy", 1)
        SelectRowsAndClick(grid, "cmdPaste", 0)
        ' Each paste inserts above row 0, so two pastes of B give BBABCD.
        SelectRowsAndClick(grid, "cmdPaste", 0)
        Assert.Equal("BBABCD", Names(list))

        ' Only row 0 changes, so the second paste made new copies instead of reusing the first
        ' paste's channel.
        list(0).Name = "X"
        Assert.Equal("XBABCD", Names(list))
        Assert.True(list.IsModified)
        CloseUnsaved(grid)
    End Sub

    <Fact>
    Public Sub Country_ClickLoadsThatTableAndChecksOnlyItsItem()
        Dim form As frmMain = ShowMain("ITALY", False)

        ' The AUSTRALIA item is clicked as a user would, so the menu's own handler loads the
        ' table.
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
        ' The stored values are cleared and saved first, so anything read back after Close must
        ' have been written by closing the form.
        Settings.Country = ""
        Settings.ColumnWidths = ""
        Settings.Save()

        form.Close()

        ' Reload rereads the stored settings and drops the in-memory values.
        Settings.Reload()
        Assert.Equal("SPAIN", Settings.Country)
        Assert.Equal(widths, Settings.ColumnWidths)
        ' Eight columns give eight widths.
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

            ' The window title starts with the application title followed by " - ".
            Assert.StartsWith(form.GetAppTitle() & " - ", form.Text)
            Assert.Equal(Global.RTDChannelEditor.My.Resources.ExportResult, form.lblEtichetta.Text)
            Assert.Equal("An ERROR occured!", form.GetMessageText())
        End Using
    End Sub

    <Fact>
    Public Sub ErrorReport_PrintsALongMessageOnAsManyPagesAsItNeeds()
        Using form As New PreviewForm(), page As New Bitmap(300, 400), graphics As Graphics = Graphics.FromImage(page)
            ' One hundred numbered lines, far more than one page holds.
            form.SetMessageText(String.Join(vbCrLf, Enumerable.Range(1, 100)))
            ' pd_PrintPage is private, so it is invoked through reflection with the form's PD and
            ' fresh event arguments for each page.
            Dim printPage As Reflection.MethodInfo = GetType(PreviewForm).GetMethod("pd_PrintPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim pages As New List(Of Integer)

            For Each print As Integer In {1, 2}
                Dim count As Integer = 0
                Dim args As Printing.PrintPageEventArgs
                Do
                    ' New arguments start with HasMorePages False, so the loop goes on only while
                    ' the handler asks for another page.
                    args = New Printing.PrintPageEventArgs(graphics, New Rectangle(0, 0, 300, 400), New Rectangle(0, 0, 300, 400), Nothing)
                    printPage.Invoke(form, {form.PD, args})
                    count += 1
                Loop While args.HasMorePages AndAlso count < 100
                pages.Add(count)
            Next

            ' About 25 lines fit on a page; a second print starts again at the first line.
            Assert.InRange(pages(0), 3, 6)
            Assert.Equal(pages(0), pages(1))
        End Using
    End Sub

End Class
