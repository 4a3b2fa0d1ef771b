Partial Class frmCustomerInvoiceSheet
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbCustomerWithInvoice As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblInvoiceNo As System.Windows.Forms.Label
    Friend WithEvents fcbInvoiceNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblInvoicePrint As System.Windows.Forms.Label
    Friend WithEvents aynInvoicePrint As RalleTro.AllYesNoComboBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents cbxPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents chkExport As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideLetterhead As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSignature As System.Windows.Forms.CheckBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.lblCustomerNameBranch = New System.Windows.Forms.Label
        Me.fcbCustomerWithInvoice = New EagleControlLibrary.FieldComboBox
        Me.lblInvoiceNo = New System.Windows.Forms.Label
        Me.fcbInvoiceNo = New EagleControlLibrary.FieldComboBox
        Me.lblInvoicePrint = New System.Windows.Forms.Label
        Me.aynInvoicePrint = New RalleTro.AllYesNoComboBox
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.lblPrinter = New System.Windows.Forms.Label
        Me.cbxPrinter = New System.Windows.Forms.ComboBox
        Me.chkExport = New System.Windows.Forms.CheckBox
        Me.chkHideLetterhead = New System.Windows.Forms.CheckBox
        Me.chkShowSignature = New System.Windows.Forms.CheckBox
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 120
        Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crvReportViewer.Name = "crvReportViewer"
        Me.crvReportViewer.ReportSource = Nothing
        Me.crvReportViewer.ShowCloseButton = False
        Me.crvReportViewer.ShowExportButton = False
        Me.crvReportViewer.ShowGotoPageButton = False
        Me.crvReportViewer.ShowGroupTreeButton = False
        Me.crvReportViewer.ShowRefreshButton = False
        Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
        Me.crvReportViewer.TabIndex = 20
        '
        'lblCustomerNameBranch
        '
        Me.lblCustomerNameBranch.Location = New System.Drawing.Point(8, 0)
        Me.lblCustomerNameBranch.Name = "lblCustomerNameBranch"
        Me.lblCustomerNameBranch.Size = New System.Drawing.Size(248, 16)
        Me.lblCustomerNameBranch.TabIndex = 101
        Me.lblCustomerNameBranch.Text = "Customer"
        '
        'fcbCustomerWithInvoice
        '
        Me.fcbCustomerWithInvoice.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.False
        Me.fcbCustomerWithInvoice.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomerWithInvoice.ForeColor = System.Drawing.Color.Blue
        Me.fcbCustomerWithInvoice.Location = New System.Drawing.Point(8, 16)
        Me.fcbCustomerWithInvoice.Mandatory = False
        Me.fcbCustomerWithInvoice.MaxDropDownItems = 20
        Me.fcbCustomerWithInvoice.Name = "fcbCustomerWithInvoice"
        Me.fcbCustomerWithInvoice.Size = New System.Drawing.Size(248, 21)
        Me.fcbCustomerWithInvoice.TabIndex = 0
        Me.fcbCustomerWithInvoice.ValueMember = "CustomerID"
        Me.fcbCustomerWithInvoice.Word = Nothing
        '
        'lblInvoiceNo
        '
        Me.lblInvoiceNo.Location = New System.Drawing.Point(264, 0)
        Me.lblInvoiceNo.Name = "lblInvoiceNo"
        Me.lblInvoiceNo.Size = New System.Drawing.Size(160, 16)
        Me.lblInvoiceNo.TabIndex = 102
        Me.lblInvoiceNo.Text = "Invoice No"
        '
        'fcbInvoiceNo
        '
        Me.fcbInvoiceNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.False
        Me.fcbInvoiceNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbInvoiceNo.DisplayMember = "InvoiceNo"
        Me.fcbInvoiceNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbInvoiceNo.Location = New System.Drawing.Point(264, 16)
        Me.fcbInvoiceNo.Mandatory = True
        Me.fcbInvoiceNo.MaxDropDownItems = 20
        Me.fcbInvoiceNo.Name = "fcbInvoiceNo"
        Me.fcbInvoiceNo.Size = New System.Drawing.Size(160, 21)
        Me.fcbInvoiceNo.TabIndex = 1
        Me.fcbInvoiceNo.ValueMember = "InvoiceInstID"
        Me.fcbInvoiceNo.Word = Nothing
        '
        'lblInvoicePrint
        '
        Me.lblInvoicePrint.Location = New System.Drawing.Point(432, 0)
        Me.lblInvoicePrint.Name = "lblInvoicePrint"
        Me.lblInvoicePrint.Size = New System.Drawing.Size(80, 16)
        Me.lblInvoicePrint.TabIndex = 103
        Me.lblInvoicePrint.Text = "Invoice Printed"
        '
        'aynInvoicePrint
        '
        Me.aynInvoicePrint.AllowEdit = False
        Me.aynInvoicePrint.ForeColor = System.Drawing.Color.Blue
        Me.aynInvoicePrint.Location = New System.Drawing.Point(432, 16)
        Me.aynInvoicePrint.Name = "aynInvoicePrint"
        Me.aynInvoicePrint.Size = New System.Drawing.Size(80, 21)
        Me.aynInvoicePrint.TabIndex = 2
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 48)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(248, 16)
        Me.lblReportTitle.TabIndex = 105
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 64)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(248, 20)
        Me.txtReportTitle.TabIndex = 4
        Me.txtReportTitle.Text = "Customer Invoice"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 48)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(336, 16)
        Me.lblReportNote.TabIndex = 106
        Me.lblReportNote.Text = "Report Note"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(264, 64)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(336, 48)
        Me.txtReportNote.TabIndex = 5
        Me.txtReportNote.Text = ""
        '
        'lblPrinter
        '
        Me.lblPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrinter.Location = New System.Drawing.Point(768, 0)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(232, 16)
        Me.lblPrinter.TabIndex = 107
        Me.lblPrinter.Text = "Printer"
        '
        'cbxPrinter
        '
        Me.cbxPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxPrinter.ItemHeight = 13
        Me.cbxPrinter.Location = New System.Drawing.Point(768, 16)
        Me.cbxPrinter.Name = "cbxPrinter"
        Me.cbxPrinter.Size = New System.Drawing.Size(232, 21)
        Me.cbxPrinter.TabIndex = 6
        '
        'chkExport
        '
        Me.chkExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkExport.Location = New System.Drawing.Point(768, 48)
        Me.chkExport.Name = "chkExport"
        Me.chkExport.Size = New System.Drawing.Size(112, 16)
        Me.chkExport.TabIndex = 7
        Me.chkExport.Text = "Export To File"
        '
        'chkHideLetterhead
        '
        Me.chkHideLetterhead.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHideLetterhead.Location = New System.Drawing.Point(888, 48)
        Me.chkHideLetterhead.Name = "chkHideLetterhead"
        Me.chkHideLetterhead.Size = New System.Drawing.Size(112, 16)
        Me.chkHideLetterhead.TabIndex = 8
        Me.chkHideLetterhead.Text = "Hide letterhead"
        '
        'chkShowSignature
        '
        Me.chkShowSignature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowSignature.Location = New System.Drawing.Point(888, 64)
        Me.chkShowSignature.Name = "chkShowSignature"
        Me.chkShowSignature.Size = New System.Drawing.Size(112, 16)
        Me.chkShowSignature.TabIndex = 9
        Me.chkShowSignature.Text = "Show Signature"
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(768, 88)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 10
        Me.btnPreview.Text = "Pre&view"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(848, 88)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 11
        Me.btnPrint.Text = "&Print"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 88)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "E&xit"
        '
        'FormContextMenu
        '
        Me.FormContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnChangeLabel, Me.cmnHelp})
        '
        'cmnChangeLabel
        '
        Me.cmnChangeLabel.Index = 0
        Me.cmnChangeLabel.Text = "Change Label"
        '
        'cmnHelp
        '
        Me.cmnHelp.Index = 1
        Me.cmnHelp.Text = "Help"
        '
        'frmCustomerInvoiceSheet
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.chkShowSignature)
        Me.Controls.Add(Me.chkHideLetterhead)
        Me.Controls.Add(Me.chkExport)
        Me.Controls.Add(Me.cbxPrinter)
        Me.Controls.Add(Me.lblPrinter)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.aynInvoicePrint)
        Me.Controls.Add(Me.lblInvoicePrint)
        Me.Controls.Add(Me.fcbInvoiceNo)
        Me.Controls.Add(Me.lblInvoiceNo)
        Me.Controls.Add(Me.fcbCustomerWithInvoice)
        Me.Controls.Add(Me.lblCustomerNameBranch)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 656)
        Me.Name = "frmCustomerInvoiceSheet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Invoice Sheet"
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
