' Main editor window that shows a ChannelList in the grid through ChannelsBindingSource and routes
' the file, edit and tools commands to that list. The list and the filepath field are the shared
' state: filepath names the file that the title shows and that Save writes to. Commands that
' reorder, renumber, delete or paste first call dgv.EndEdit so a pending cell edit lands on the
' right channel, then reset the bindings. New, Open and closing the form first go through
' CloseChannelList, which offers to save pending changes. Country, column widths, last folder and
' raw-data visibility persist in My.Settings.
Imports RTDChannelEditor.CountryChannelTable
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms

Public Class frmMain
    Sub New()
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Declared WithEvents so each ListChanged raised by the list reaches list_Changed and
    ''' refreshes the status bar.
    ''' </summary>
    Private WithEvents list As ChannelList = New ChannelList
    ''' <summary>
    ''' Empty means no file is associated: the title then shows no path and Save falls through to
    ''' the Save As dialog.
    ''' </summary>
    Private filepath As String = String.Empty

#Region "Initialization"

    ''' <summary>
    ''' Closing is cancelled when the user picks Cancel at the save prompt or the save fails;
    ''' settings are written only when closing goes ahead.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        If Not CloseChannelList() Then
            e.Cancel = True
            Return
        End If

        My.Settings.ColumnWidths = JoinColumnWidths(dgv)
        ' Stored as the enum member name, which frmMain_Load parses back with Enum.Parse.
        My.Settings.Country = CountryChannelTable.GetCountry().ToString()
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Order matters here: the country table is loaded before the grid is bound, and auto-sized
    ''' widths are applied before saved widths so the saved ones win.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'add global exception handler
        AddHandler Application.ThreadException, AddressOf ThreadExceptionHandler

        ' NeedUpgrade is cleared after the first Upgrade call, so stored settings are migrated
        ' only once.
        If My.Settings.NeedUpgrade Then
            My.Settings.Upgrade()
            My.Settings.NeedUpgrade = False
        End If

        'populate countries menu items
        For Each val As CountriesEnum In [Enum].GetValues(GetType(CountriesEnum))
            ' Each item keeps its enum value in Tag for CountryChanged, and starts checked when
            ' its name equals the saved country.
            Dim item As ToolStripItem = CountryToolStripMenuItem.DropDownItems.Add([Enum].GetName(GetType(CountriesEnum), val), Nothing, New EventHandler(AddressOf CountryChanged))
            item.Tag = val
            DirectCast(item, ToolStripMenuItem).Checked = (My.Settings.Country = [Enum].GetName(GetType(CountriesEnum), val))
        Next

        ' A saved name that is not a member of CountriesEnum makes Enum.Parse throw
        ' ArgumentException, and ITALY is loaded instead.
        Try
            CountryChannelTable.LoadCountry(CType([Enum].Parse(GetType(CountriesEnum), My.Settings.Country), CountriesEnum))
        Catch ex As ArgumentException
            CountryChannelTable.LoadCountry(CountriesEnum.ITALY)
        End Try

        ' If RestoreColumnWidths rejects the saved string, these auto-sized widths stay in place.
        ResetColumnWidthToolStripMenuItem.PerformClick()

        RestoreColumnWidths(dgv, My.Settings.ColumnWidths)

        ChannelsBindingSource.DataSource = list
        ' Binding the grid again maps its columns to the live list's properties.
        dgv.DataSource = Nothing
        dgv.DataSource = ChannelsBindingSource
        ChannelsBindingSource.RaiseListChangedEvents = True
        UpdateRawDataVis()
        SetTitle()
    End Sub

    ''' <summary>
    ''' Shared handler for every country menu item: loads the table for the value in Tag, moves the
    ''' check mark to the clicked item and repaints the grid.
    ''' </summary>
    Private Sub CountryChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        CountryChannelTable.LoadCountry(CType(item.Tag, CountriesEnum))

        For Each val As ToolStripMenuItem In CountryToolStripMenuItem.DropDownItems
            val.Checked = False
        Next

        item.Checked = True
        dgv.Refresh()

    End Sub

    ''' <summary>
    ''' Registered in frmMain_Load, so unhandled exceptions on the UI thread go to ErrorReporter
    ''' instead of the default dialog.
    ''' </summary>
    Private Sub ThreadExceptionHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        ErrorReporter.ReportException(e.Exception)
    End Sub

#End Region


#Region "Helper functions"

    ''' <summary>
    ''' The version is shown with three parts; the file path is appended in brackets only while
    ''' filepath is set.
    ''' </summary>
    Private Sub SetTitle()

        If String.IsNullOrEmpty(filepath) Then
            Me.Text = String.Format("RTD Channel Editor {0}", My.Application.Info.Version.ToString(3))
        Else
            Me.Text = String.Format("RTD Channel Editor {0} [{1}]", My.Application.Info.Version.ToString(3), filepath)
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when list.LoadFile succeeds, then rebinds the grid, re-fits the columns
    ''' and remembers the folder. A False from LoadFile clears filepath; an exception is reported
    ''' and the function returns its default False. The Finally block refreshes the title in each
    ''' case.
    ''' </summary>
    Private Function LoadChannelList(ByVal path As String) As Boolean

        Try
            If list.LoadFile(path) Then
                filepath = path
                ChannelsBindingSource.ResetBindings(True)
                ResetColumnWidthToolStripMenuItem.PerformClick()

                My.Settings.LastPath = IO.Path.GetDirectoryName(path)
                Return True
            Else
                filepath = String.Empty
                Return False
            End If
        Catch ex As Exception
            ErrorReporter.ReportException(ex)
        Finally
            SetTitle()
        End Try
    End Function

    ''' <summary>
    ''' An empty p opens the save dialog; cancelling it returns False and leaves filepath unchanged.
    ''' A failed save clears filepath so the next Save asks for a path again, and an exception is
    ''' reported and yields False.
    ''' </summary>
    Private Function SaveAs(ByVal p As String) As Boolean
        dgv.EndEdit()

        Try
            If String.IsNullOrEmpty(p) Then
                With New System.Windows.Forms.SaveFileDialog
                    .InitialDirectory = My.Settings.LastPath
                    .Title = "Seleziona il percorso della directory di output"
                    .FileName = "Seleziona"
                    .OverwritePrompt = True

                    If Not .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        Return False
                    End If

                    p = .FileName
                End With
            End If

            If list.SaveFile(p) Then
                My.Settings.LastPath = IO.Path.GetDirectoryName(p)
                filepath = p
                Return True
            Else
                filepath = String.Empty
                Return False
            End If

        Catch ex As Exception
            ErrorReporter.ReportException(ex)
        Finally
            SetTitle()
        End Try

    End Function

    ''' <summary>
    ''' Writes the list as tab-separated text through ExportText; filepath is not changed, and the
    ''' result is False on cancel or exception.
    ''' </summary>
    Private Function Export() As Boolean
        Try
            With New System.Windows.Forms.SaveFileDialog
                .InitialDirectory = My.Settings.LastPath
                .Title = "Select output file"
                .Filter = "Text files (*.txt) | *.txt"
                .FilterIndex = 1
                .FileName = "Select"
                .OverwritePrompt = True

                If Not .ShowDialog = System.Windows.Forms.DialogResult.OK Then Return False

                list.ExportText(.FileName, vbTab)

                Return True
            End With

        Catch ex As Exception
            ErrorReporter.ReportException(ex)
        Finally
            SetTitle()
        End Try

    End Function

#End Region

#Region "File toolstrip menu command events"

    ''' <summary>
    ''' Runs only when CloseChannelList allows it; clearing filepath makes the next Save ask for a
    ''' path.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNew.Click, NewToolStripMenuItem.Click
        If Not CloseChannelList() Then Return

        list.ResetList()
        filepath = String.Empty
        SetTitle()
    End Sub

    ''' <summary>
    ''' Cancelling the save prompt or the open dialog leaves the current list untouched; the result
    ''' of LoadChannelList is not checked here, so a failed load shows only in the title.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOpen.Click, OpenToolStripMenuItem.Click
        If Not CloseChannelList() Then Return

        With New System.Windows.Forms.OpenFileDialog
            .InitialDirectory = My.Settings.LastPath
            .Title = "Seleziona il percorso della directory di input"
            .Filter = "All files (*.*) | *.*"
            .Multiselect = False
            .CheckFileExists = True

            If Not .ShowDialog = System.Windows.Forms.DialogResult.OK Then Return

            LoadChannelList(.FileName)
        End With

    End Sub

    ''' <summary>
    ''' With no file yet, filepath is empty and SaveAs shows the dialog.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click, SaveToolStripMenuItem.Click
        SaveAs(filepath)
    End Sub

    Private Sub cmdSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveAs.Click, SaveAsToolStripMenuItem.Click
        SaveAs(String.Empty)
    End Sub

    Private Sub ExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToolStripMenuItem.Click
        Export()
    End Sub

    Private Sub cmdMoveDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMoveDown.Click, MoveDown.Click
        ' A cell left in edit mode is written first, into its own channel. Left open, the grid
        ' would write it after the list changed, into whatever channel then stands on its row.
        dgv.EndEdit()
        Dim items As Channel() = GetSelectedChannels()
        If items.Length = 0 Then Return

        Dim index As Integer = list.IndexOf(items(0))
        ' The selected channels are taken out and put back as one block of items.Length rows, one
        ' row below where the topmost selected channel stood. Example: with 10 channels and 2
        ' selected at index 7, 7 + 2 = 9 is not above 9, so the block moves to 8 and 9. At index 8
        ' the block already ends the list and nothing moves.
        If index + items.Length > list.Count - 1 Then Return

        For Each c As Channel In items
            list.Remove(c)
        Next
        list.InsertChannels(index + 1, items)
        ChannelsBindingSource.ResetBindings(True)
        SetSelectedChannel(items)
    End Sub

    ''' <summary>
    ''' Mirror of cmdMoveDown_Click: index &lt; 1 means the topmost selected channel is already
    ''' first. Example: channels selected at 3 and 4 are removed and put back from index 2, so they
    ''' occupy 2 and 3. Selected channels that were not adjacent come back as one block.
    ''' </summary>
    Private Sub cmdMoveUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMoveUp.Click, MoveUp.Click
        dgv.EndEdit()
        Dim items As Channel() = GetSelectedChannels()
        If items.Length = 0 Then Return

        Dim index As Integer = list.IndexOf(items(0))
        If index < 1 Then Return

        For Each c As Channel In items
            list.Remove(c)
        Next
        list.InsertChannels(index - 1, items)
        ChannelsBindingSource.ResetBindings(True)
        SetSelectedChannel(items)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

#End Region

#Region "Tools menu command events"

    ''' <summary>
    ''' Numbers the selected channels in grid order, starting from the typed value, which defaults
    ''' to the first selected channel's number. Example: start 5 with three channels selected gives
    ''' 5, 6 and 7. Cancelling the box or typing text that is not a Short leaves all numbers as they
    ''' were.
    ''' </summary>
    Private Sub RenumberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenumberToolStripMenuItem.Click, RenumberToolStrip.Click
        dgv.EndEdit()

        Dim items As Channel() = GetSelectedChannels()
        If items.Length = 0 Then Return

        Dim v As Short
        If Not Short.TryParse(InputBox("Start numbering from", "Start numbering from", items(0).Number.ToString()), v) Then
            Return
        End If

        For Each c As Channel In items
            c.Number = v
            v = CType(v + 1, Short)
        Next
        ChannelsBindingSource.ResetBindings(True)
    End Sub

    ''' <summary>
    ''' The toggled setting is saved with the other settings when the form closes.
    ''' </summary>
    Private Sub ShowRawDataMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowRawDataMenuItem.Click
        My.Settings.ShowRawData = Not My.Settings.ShowRawData
        UpdateRawDataVis()
    End Sub

    Private Sub UpdateRawDataVis()
        ShowRawDataMenuItem.Checked = My.Settings.ShowRawData
        RawData.Visible = My.Settings.ShowRawData
    End Sub

    Private Sub frmAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim f As New frmAbout
        f.ShowDialog()
    End Sub

#End Region

#Region "Edit toolstrip and menuitems command events"

    ''' <summary>
    ''' True means the caller may discard the current list. Choosing Yes returns the result of
    ''' SaveAs, so a cancelled or failed save keeps the list open.
    ''' </summary>
    Private Function CloseChannelList() As Boolean
        If list.IsModified Then
            ' If no case matches, the function returns False and the list stays open.
            Select Case MsgBox("Should channel list changes be saved?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                Case MsgBoxResult.Yes : Return SaveAs(filepath)
                Case MsgBoxResult.No : Return True
                Case MsgBoxResult.Cancel : Return False
            End Select
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Uses the first entry of SelectedRows and returns Nothing when no row is selected.
    ''' </summary>
    Private Function GetFocusedChannel() As Channel

        If dgv.SelectedRows.Count = 0 Then Return Nothing
        Dim row As DataGridViewRow = dgv.SelectedRows.Item(0)
        Return CType(row.DataBoundItem, Channel)

    End Function

    ''' <summary>
    ''' Rows are read in grid order, not in the order they were clicked, so items(0) is the topmost
    ''' selected channel, which the move and renumber commands rely on.
    ''' </summary>
    Private Function GetSelectedChannels() As Channel()

        Dim arr As New List(Of Channel)
        For Each row As DataGridViewRow In GetSelectedRows()
            arr.Add(DirectCast(row.DataBoundItem, Channel))
        Next
        Return arr.ToArray

    End Function

    ''' <summary>
    ''' Finds the row by reference and scrolls only when it lies outside the middle band of the
    ''' view. Example: 20 visible rows give pageheight 10; with row 0 first on screen, row 15 meets
    ''' 0 + 20 - 10 &lt;= 15, so the view scrolls to start at row 5.
    ''' </summary>
    Private Sub SetFocusedChannel(ByVal c As Channel)

        dgv.ClearSelection()
        For Each row As DataGridViewRow In dgv.Rows
            If row.DataBoundItem Is c Then
                row.Selected = True
                Dim pageheight As Integer = dgv.DisplayedRowCount(False) \ 2
                If dgv.FirstDisplayedScrollingRowIndex + pageheight > row.Index OrElse dgv.FirstDisplayedScrollingRowIndex + dgv.DisplayedRowCount(False) - pageheight <= row.Index Then
                    Dim newindex As Integer = Math.Max(row.Index - pageheight, 0)
                    dgv.FirstDisplayedScrollingRowIndex = newindex
                End If

                Return
            End If
        Next

    End Sub
    ''' <summary>
    ''' Selects each row whose bound item is in c, using the same scroll rule as SetFocusedChannel
    ''' for each match, so the last matching row decides the final scroll. The current cell is moved
    ''' to the first match before rows are selected.
    ''' </summary>
    Private Sub SetSelectedChannel(ByVal c() As Channel)

        dgv.ClearSelection()
        If c.Length > 0 Then

            Dim showFirst As Boolean = False
            For Each row As DataGridViewRow In dgv.Rows
                If Array.IndexOf(c, row.DataBoundItem) >= 0 Then
                    If Not showFirst Then
                        dgv.CurrentCell = dgv.Item(0, row.Index)
                        showFirst = True
                    End If

                    row.Selected = True
                    Dim pageheight As Integer = dgv.DisplayedRowCount(False) \ 2
                    If dgv.FirstDisplayedScrollingRowIndex + pageheight > row.Index OrElse dgv.FirstDisplayedScrollingRowIndex + dgv.DisplayedRowCount(False) - pageheight <= row.Index Then
                        Dim newindex As Integer = Math.Max(row.Index - pageheight, 0)
                        dgv.FirstDisplayedScrollingRowIndex = newindex
                    End If

                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Walks dgv.Rows by index, so the result is in display order from top to bottom.
    ''' </summary>
    Private Function GetSelectedRows() As DataGridViewRow()

        Dim arr As New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In dgv.Rows
            If row.Selected Then arr.Add(row)
        Next
        Return arr.ToArray

    End Function

    ''' <summary>
    ''' Each channel's owner link is cleared before the binding source removes it from the list;
    ''' with nothing selected nothing happens.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click, DeleteToolStripMenuItem.Click
        dgv.EndEdit()
        Dim items As Channel() = GetSelectedChannels()
        For Each d As Channel In items
            d._owner = Nothing
            ChannelsBindingSource.Remove(d)
        Next
    End Sub

    ''' <summary>
    ''' Copy must run before Delete, since Delete removes the selected rows that Copy reads.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCut.Click, CutToolStripMenuItem.Click
        cmdCopy.PerformClick()
        cmdDelete.PerformClick()
    End Sub

    ''' <summary>
    ''' Puts two formats on the clipboard: the channel array under the custom "CSV Channels" format
    ''' used by Paste, and tab-separated text with a header line for other programs. The RawData
    ''' column is left out of the text. An empty selection clears the clipboard so Paste cannot
    ''' reuse older channels.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopy.Click, CopyToolStripMenuItem.Click

        Dim items As Channel() = GetSelectedChannels()

        If items.Length = 0 Then
            Clipboard.Clear()
            Return
        End If

        Dim data As New DataObject
        data.SetData("CSV Channels", items)

        'textual representation
        Dim csv As New StringBuilder
        For Each col As DataGridViewColumn In dgv.Columns
            If col IsNot RawData Then
                csv.Append(col.HeaderText).Append(vbTab)
            End If
        Next
        csv.AppendLine()
        For Each row As DataGridViewRow In GetSelectedRows()
            For Each cel As DataGridViewCell In row.Cells
                If cel.ColumnIndex <> RawData.Index Then
                    csv.Append(cel.Value.ToString)
                    csv.Append(vbTab)
                End If
            Next
            csv.AppendLine()
        Next
        data.SetText(csv.ToString, TextDataFormat.Text)

        Clipboard.SetDataObject(data)

    End Sub

    ''' <summary>
    ''' Inserts at the first entry of SelectedRows, or appends when nothing is selected, and leaves
    ''' the pasted rows selected. Example: two channels pasted with row 4 selected land at 4 and 5,
    ''' and the old row 4 moves to 6.
    ''' </summary>
    Private Sub cmdPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPaste.Click, PasteToolStripMenuItem.Click
        dgv.EndEdit()
        If Not Clipboard.ContainsData("CSV Channels") Then Return

        Dim arr() As Channel = CType(Clipboard.GetData("CSV Channels"), Channel())

        Dim i As Integer
        If dgv.SelectedRows.Count = 0 Then
            'append
            i = list.Count
        Else
            'insert
            i = dgv.SelectedRows.Item(0).Index
        End If

        For j As Integer = 0 To arr.Length - 1
            ' Each paste inserts new copies, so pasted rows never share a record. The owner link is
            ' set before insertion, matching the rule used by Delete.
            arr(j) = New Channel(CType(arr(j)._data.Clone(), Byte()))
            arr(j)._owner = list
            ChannelsBindingSource.Insert(i + j, arr(j))
        Next

        dgv.ClearSelection()

        For j As Integer = 0 To arr.Length - 1
            dgv.Rows(i + j).Selected = True
        Next

    End Sub

    ''' <summary>
    ''' Also triggered from frmMain_Load and after a file loads, to fit every column to its
    ''' contents.
    ''' </summary>
    Private Sub Tools_AutoResize(ByVal sender As Object, ByVal e As EventArgs) Handles ResetColumnWidthToolStripMenuItem.Click
        dgv.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

#End Region

#Region "Grid manipulation and events"

    ''' <summary>
    ''' Reads the channel by row index straight from the list, so grid rows must stay in list order;
    ''' rows with errors are painted red.
    ''' </summary>
    Private Sub dgv_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dgv.RowPrePaint

        Dim c As Channel = list(e.RowIndex)
        If c.HasErrors() Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
        Else
            dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Hidden columns such as RawData are included, so the count matches dgv.Columns when the
    ''' string is restored.
    ''' </summary>
    Private Function JoinColumnWidths(ByVal dgv As DataGridView) As String
        Dim sb As New StringBuilder
        For Each col As DataGridViewColumn In dgv.Columns
            sb.Append(col.Width)
            ' Example: widths 103, 143 and 103 give "103|143|103" once the trailing separator is
            ' removed.
            sb.Append("|"c)
        Next
        If sb.Length > 0 Then sb.Length -= 1
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Rejects the whole string when its count differs from the column count. Stops at the first
    ''' value that is not a number or is wider than the grid, so earlier columns keep their restored
    ''' widths and the rest keep their current ones.
    ''' </summary>
    Private Sub RestoreColumnWidths(ByVal dgv As DataGridView, ByVal str As String)
        If String.IsNullOrEmpty(str) Then Return
        Dim values() As String = str.Split("|"c)

        If values.Length <> dgv.Columns.Count Then Return
        For i As Integer = 0 To dgv.Columns.Count - 1
            Dim v As Integer
            If Not Integer.TryParse(values(i), v) OrElse v > dgv.Width Then Exit For
            dgv.Columns(i).Width = v
        Next

    End Sub

#End Region

#Region "Channels list binding"

    ''' <summary>
    ''' Each change to the list refreshes both counters in the status bar.
    ''' </summary>
    Private Sub list_Changed(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles list.ListChanged
        UpdateStatusBar()
    End Sub

    Private Sub UpdateStatusBar()
        lblCount.Text = "Channels list count: " & list.Count
        lblErrors.Text = "Channels with errors: " & list.CountChannelsWithErrors()
    End Sub

#End Region

End Class
