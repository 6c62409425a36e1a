' Shows a block of text in a form and lets the user print it, copy it to the clipboard or save it
' to a file. The print button hooks pd_PrintPage to the print document and opens the preview
' dialog. The printing framework then calls pd_PrintPage once per page. The printLine field
' carries the next line to print from one page to the next and goes back to zero after the last
' page.
Imports System.IO

Friend NotInheritable Class PreviewForm
	Dim myFont As System.Drawing.Font = New System.Drawing.Font("Courier New", 10)
	''' <summary>
	''' Index into txtMessage.Lines of the next line to print; it persists between PrintPage calls
	''' so each page continues where the last stopped.
	''' </summary>
	Dim printLine As Integer

	Public Sub New()

		' Chiamata richiesta da Progettazione Windows Form.
		InitializeComponent()

	End Sub

	Public Function GetMessageText() As String
		Return Me.txtMessage.Text
	End Function

	Public Sub SetMessageText(value As String)
		txtMessage.Text = value
		' Clears any selection so the new text is not shown highlighted.
		txtMessage.SelectionLength = 0
	End Sub

#Region " I/O "
	Private Sub PreviewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		' Prefixes the designer caption with the application name and version.
		Text = GetAppTitle() & " - " & Me.Text
		Me.lblEtichetta.Text = My.Resources.ExportResult
	End Sub

	''' <summary>
	''' Print doc.
	''' </summary>
	Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
		Me.PD.DocumentName = "Esportazione"

		' Removing first keeps repeated clicks from attaching the handler twice, which would run
		' it twice per page.
		RemoveHandler Me.PD.PrintPage, AddressOf Me.pd_PrintPage
		AddHandler Me.PD.PrintPage, AddressOf Me.pd_PrintPage
		Me.PPW.Document.DocumentName = "Esportazione"

		Dim pstmp As Printing.PageSettings = Me.PPW.Document.DefaultPageSettings
		pstmp.Landscape = True

		' Margins are in hundredths of an inch, so each side is 0.4 inch.
		pstmp.Margins.Top = 40
		pstmp.Margins.Bottom = 40
		pstmp.Margins.Left = 40
		pstmp.Margins.Right = 40
		pstmp = Nothing

		Me.PPW.ShowDialog()
	End Sub

	Private Sub pd_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)
		Dim BaseY As Single = 0
		Dim barcount As Single = 0
		Dim scount As Integer = 0
		Dim locationX As Single
		Dim locationY As Single
		Dim lines() As String = Me.txtMessage.Lines
		locationX = e.MarginBounds.Left
		locationY = e.MarginBounds.Top
		' Lines that fit on a page, e.g. a margin height of 730 with a font height of 16 gives
		' 45.6, which Int truncates to 45.
		barcount = e.MarginBounds.Height / Me.myFont.GetHeight(e.Graphics)

		If Me.txtMessage.Text <> String.Empty Then
			BaseY = locationY
			' Each page takes the next barcount lines, from the first line not printed yet.
			Do While scount < Int(barcount) AndAlso printLine < lines.Length
				e.Graphics.DrawString(lines(printLine), Me.myFont, Brushes.Black, locationX, BaseY + scount * Me.myFont.GetHeight(e.Graphics), New StringFormat())
				scount += 1
				printLine += 1
			Loop
		End If
		' More pages follow while a page printed lines and some are left.
		e.HasMorePages = printLine > 0 AndAlso printLine < lines.Length
		' The next print, or the print after the preview, starts again at the first line.
		If Not e.HasMorePages Then printLine = 0
	End Sub
#End Region

	Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Copy to clipboard
	''' </summary>
	Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
		Clipboard.SetDataObject(Me.txtMessage.Text)
		MsgBox(My.Resources.Copy_Done, MsgBoxStyle.Information, GetAppTitle)
	End Sub

	Private Sub cmdSaveToFile_Click(sender As Object, e As EventArgs) Handles cmdSaveToFile.Click
		Dim outFile As StreamWriter = Nothing
		Dim dlFile As New SaveFileDialog()
		Try
			With dlFile
				.AddExtension = True
				.OverwritePrompt = True
				.Title = My.Resources.ExpTxtTitleDialog
				.Filter = My.Resources.CSVFilterStr
				.FileName = My.Resources.ExpTxtFileName + Now().ToString(My.Resources.TimeFormatDialog) + My.Resources.TxtExtension
				If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return
				outFile = New StreamWriter(.OpenFile())
				outFile.Write(Me.txtMessage.Text)
				outFile.Flush()
			End With
		Catch ex As Exception
			ErrorReporter.ReportException(ex)
		Finally
			' Runs also when the dialog is cancelled, so outFile may still be Nothing here.
			If outFile IsNot Nothing Then outFile.Close()
		End Try
	End Sub

	Public Function GetAppTitle() As String
		Dim myAssemblyInfo As System.Reflection.AssemblyName = _
			System.Reflection.Assembly.GetExecutingAssembly.GetName
		' Version.ToString(3) keeps major, minor and build, e.g. 1.2.3.
		Return String.Format(My.Resources.ApplicationTitle, myAssemblyInfo.Name, myAssemblyInfo.Version.ToString(3))
	End Function

End Class
