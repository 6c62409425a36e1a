<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviewForm
	Inherits System.Windows.Forms.Form

	'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Richiesto da Progettazione Windows Form
	Private components As System.ComponentModel.IContainer

	'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PreviewForm))
		Me.PD = New System.Drawing.Printing.PrintDocument()
		Me.cmdChiudi = New System.Windows.Forms.Button()
		Me.txtMessage = New System.Windows.Forms.TextBox()
		Me.PPW = New System.Windows.Forms.PrintPreviewDialog()
		Me.cmdPrint = New System.Windows.Forms.Button()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.lblEtichetta = New System.Windows.Forms.Label()
		Me.cmdSaveToFile = New System.Windows.Forms.Button()
		Me.cmdCopy = New System.Windows.Forms.Button()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdSendMail = New System.Windows.Forms.Button()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdChiudi
		'
		Me.cmdChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdChiudi.Image = CType(resources.GetObject("cmdChiudi.Image"), System.Drawing.Image)
		Me.cmdChiudi.Location = New System.Drawing.Point(512, 314)
		Me.cmdChiudi.Name = "cmdChiudi"
		Me.cmdChiudi.Size = New System.Drawing.Size(38, 37)
		Me.cmdChiudi.TabIndex = 5
		Me.cmdChiudi.TabStop = False
		Me.ToolTip1.SetToolTip(Me.cmdChiudi, "Chiudi")
		'
		'txtMessage
		'
		Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtMessage.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMessage.Location = New System.Drawing.Point(10, 55)
		Me.txtMessage.Multiline = True
		Me.txtMessage.Name = "txtMessage"
		Me.txtMessage.ReadOnly = True
		Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtMessage.Size = New System.Drawing.Size(540, 250)
		Me.txtMessage.TabIndex = 1
		'
		'PPW
		'
		Me.PPW.AutoScrollMargin = New System.Drawing.Size(0, 0)
		Me.PPW.AutoScrollMinSize = New System.Drawing.Size(0, 0)
		Me.PPW.ClientSize = New System.Drawing.Size(400, 300)
		Me.PPW.Document = Me.PD
		Me.PPW.Enabled = True
		Me.PPW.Icon = CType(resources.GetObject("PPW.Icon"), System.Drawing.Icon)
		Me.PPW.Name = "PPW"
		Me.PPW.Visible = False
		'
		'cmdPrint
		'
		Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
		Me.cmdPrint.Location = New System.Drawing.Point(67, 314)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.Size = New System.Drawing.Size(48, 37)
		Me.cmdPrint.TabIndex = 3
		Me.cmdPrint.TabStop = False
		Me.ToolTip1.SetToolTip(Me.cmdPrint, "Stampa")
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(10, 9)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(38, 46)
		Me.PictureBox1.TabIndex = 3
		Me.PictureBox1.TabStop = False
		'
		'lblEtichetta
		'
		Me.lblEtichetta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblEtichetta.Location = New System.Drawing.Point(58, 9)
		Me.lblEtichetta.Name = "lblEtichetta"
		Me.lblEtichetta.Size = New System.Drawing.Size(492, 37)
		Me.lblEtichetta.TabIndex = 0
		Me.lblEtichetta.Text = "Risultato esportazione"
		Me.lblEtichetta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdSaveToFile
		'
		Me.cmdSaveToFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdSaveToFile.Image = CType(resources.GetObject("cmdSaveToFile.Image"), System.Drawing.Image)
		Me.cmdSaveToFile.Location = New System.Drawing.Point(125, 314)
		Me.cmdSaveToFile.Name = "cmdSaveToFile"
		Me.cmdSaveToFile.Size = New System.Drawing.Size(48, 37)
		Me.cmdSaveToFile.TabIndex = 4
		Me.cmdSaveToFile.TabStop = False
		Me.ToolTip1.SetToolTip(Me.cmdSaveToFile, "Salva su file")
		'
		'cmdCopy
		'
		Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdCopy.Image = CType(resources.GetObject("cmdCopy.Image"), System.Drawing.Image)
		Me.cmdCopy.Location = New System.Drawing.Point(10, 314)
		Me.cmdCopy.Name = "cmdCopy"
		Me.cmdCopy.Size = New System.Drawing.Size(48, 37)
		Me.cmdCopy.TabIndex = 2
		Me.cmdCopy.TabStop = False
		Me.ToolTip1.SetToolTip(Me.cmdCopy, "Copia negli appunti")
		'
		'cmdSendMail
		'
		Me.cmdSendMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdSendMail.Image = CType(resources.GetObject("cmdSendMail.Image"), System.Drawing.Image)
		Me.cmdSendMail.Location = New System.Drawing.Point(182, 314)
		Me.cmdSendMail.Name = "cmdSendMail"
		Me.cmdSendMail.Size = New System.Drawing.Size(48, 37)
		Me.cmdSendMail.TabIndex = 4
		Me.cmdSendMail.TabStop = False
		Me.ToolTip1.SetToolTip(Me.cmdSendMail, "Salva su file")
		Me.cmdSendMail.Visible = False
		'
		'PreviewForm
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
		Me.CancelButton = Me.cmdChiudi
		Me.ClientSize = New System.Drawing.Size(560, 357)
		Me.ControlBox = False
		Me.Controls.Add(Me.cmdCopy)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.lblEtichetta)
		Me.Controls.Add(Me.cmdChiudi)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.txtMessage)
		Me.Controls.Add(Me.cmdSaveToFile)
		Me.Controls.Add(Me.cmdSendMail)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(518, 305)
		Me.Name = "PreviewForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Esportazione"
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents txtMessage As System.Windows.Forms.TextBox
	Friend WithEvents cmdChiudi As System.Windows.Forms.Button
	Friend WithEvents lblEtichetta As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents cmdPrint As System.Windows.Forms.Button
	Friend WithEvents PD As System.Drawing.Printing.PrintDocument
	Friend WithEvents PPW As System.Windows.Forms.PrintPreviewDialog
	Friend WithEvents cmdSaveToFile As System.Windows.Forms.Button
	Friend WithEvents cmdCopy As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents cmdSendMail As System.Windows.Forms.Button
End Class
