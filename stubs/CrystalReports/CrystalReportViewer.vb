' Stand-in for Crystal Reports: the Windows Forms viewer (CrystalDecisions.Windows.Forms). It shows the
' report's one text page (see ReportPage.vb) in a PageView, with Print, Export and Refresh buttons.

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.CrystalReports.ViewerObjectModel
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Windows.Forms

    Public Class NavigateEventArgs : Inherits EventArgs
        Private ReadOnly _NewPageNumber As Integer

        Friend Sub New(ByVal iNewPageNumber As Integer)
            _NewPageNumber = iNewPageNumber
        End Sub

        Public ReadOnly Property NewPageNumber() As Integer
            Get
                Return _NewPageNumber
            End Get
        End Property
    End Class

    Public Delegate Sub NavigateEventHandler(ByVal source As Object, ByVal e As NavigateEventArgs)

    ''' <summary>The document shown; it has one page.</summary>
    Public Class ReportDocumentBase
        Private ReadOnly objPage As PageObject

        Friend Sub New(ByVal objPageObject As PageObject)
            objPage = objPageObject
        End Sub

        Public Function GetPage(ByVal iPage As Integer) As PageObject
            If iPage = 1 Then Return objPage
            Return Nothing
        End Function
    End Class

    ''' <summary>The page shown as text.</summary>
    Public Class PageView : Inherits TextBox
        Private objDocument As ReportDocumentBase

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            WordWrap = False
            ScrollBars = ScrollBars.Both
            BackColor = Color.White
            Font = New Font(FontFamily.GenericMonospace, 9)
            Dock = DockStyle.Fill
        End Sub

        ''' <summary>Nothing until a report is shown.</summary>
        Public ReadOnly Property ReportDocumentManager() As Object
            Get
                Return objDocument
            End Get
        End Property

        Public Function GetActiveDocument() As ReportDocumentBase
            Return objDocument
        End Function

        Friend Sub ShowPage(ByVal sText As String, ByVal objShown As ReportDocumentBase)
            Text = sText
            objDocument = objShown
        End Sub
    End Class

    ''' <summary>
    ''' Shows ReportSource (a ReportDocument) with SelectionFormula as its record selection and
    ''' ParameterFieldInfo as its parameter values, at the moment ReportSource is set or Refresh is
    ''' pressed. Each time a page is shown, Navigate is raised with the PageView as source.
    ''' </summary>
    Public Class CrystalReportViewer : Inherits UserControl

        Public Event Navigate As NavigateEventHandler

        Private ReadOnly pvwPage As New PageView
        Private ReadOnly tlsTool As New ToolStrip
        Private WithEvents btnPrint As New ToolStripButton("Print")
        Private WithEvents btnExport As New ToolStripButton("Export")
        Private WithEvents btnRefresh As New ToolStripButton("Refresh")

        Private _ReportSource As Object
        Public SelectionFormula As String = ""
        Public ParameterFieldInfo As New ParameterFields
        ''' <summary>
        ''' DisplayGroupTree, ActiveViewIndex and the Show...Button fields down to
        ''' ShowTextSearchButton are plain fields that this stub never reads. In Crystal Reports,
        ''' clearing DisplayGroupTree or one of these Show flags hides the group tree or the
        ''' matching toolbar button.
        ''' </summary>
        Public DisplayGroupTree As Boolean = True
        Public ActiveViewIndex As Integer = -1
        Public ShowCloseButton As Boolean = True
        Public ShowGotoPageButton As Boolean = True
        Public ShowGroupTreeButton As Boolean = True
        Public ShowPageNavigateButtons As Boolean = True
        Public ShowTextSearchButton As Boolean = True

        Public Sub New()
            tlsTool.Items.AddRange(New ToolStripItem() {btnPrint, btnExport, btnRefresh})
            tlsTool.Dock = DockStyle.Top
            Controls.Add(pvwPage)
            Controls.Add(tlsTool)
        End Sub

        Public Property ReportSource() As Object
            Get
                Return _ReportSource
            End Get
            Set(ByVal Value As Object)
                _ReportSource = Value
                sbrShowReport()
            End Set
        End Property

        Public Property ShowPrintButton() As Boolean
            Get
                Return btnPrint.Visible
            End Get
            Set(ByVal Value As Boolean)
                btnPrint.Visible = Value
            End Set
        End Property

        Public Property ShowExportButton() As Boolean
            Get
                Return btnExport.Visible
            End Get
            Set(ByVal Value As Boolean)
                btnExport.Visible = Value
            End Set
        End Property

        Public Property ShowRefreshButton() As Boolean
            Get
                Return btnRefresh.Visible
            End Get
            Set(ByVal Value As Boolean)
                btnRefresh.Visible = Value
            End Set
        End Property

        Private Function fcnDocument() As ReportDocument
            ' A report file path given as ReportSource is not loaded here: TryCast gives Nothing
            ' and the page is left empty. Crystal Reports loads a file path given as ReportSource.
            Dim rptShown As ReportDocument = TryCast(_ReportSource, ReportDocument)
            If rptShown IsNot Nothing Then
                If SelectionFormula <> "" Then rptShown.RecordSelectionFormula = SelectionFormula
                rptShown.ParameterValues = ParameterFieldInfo
            End If
            Return rptShown
        End Function

        ''' <summary>A report that cannot be read shows the reason on the page instead.</summary>
        Private Sub sbrShowReport()
            Dim rptShown As ReportDocument = fcnDocument()
            If rptShown Is Nothing Then
                pvwPage.ShowPage("", Nothing)
                Exit Sub
            End If
            Try
                Dim objPage As New ReportPage(rptShown)
                pvwPage.ShowPage(objPage.Text, New ReportDocumentBase(objPage.PageObject))
            Catch ex As Exception
                pvwPage.ShowPage("The report could not be shown." & vbCrLf & ex.Message, Nothing)
            End Try
            RaiseEvent Navigate(pvwPage, New NavigateEventArgs(1))
        End Sub

        Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
            sbrShowReport()
        End Sub

        Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
            Dim rptShown As ReportDocument = fcnDocument()
            If rptShown Is Nothing Then Exit Sub
            Try
                ' Prints one copy at once with no print dialog, unlike the Crystal Reports viewer,
                ' whose Print button opens a print dialog first.
                Dim sFile As String = New ReportPage(rptShown).Print(1)
                If sFile <> "" Then MessageBox.Show("No printer is installed; the page was written to " & sFile)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
            Dim rptShown As ReportDocument = fcnDocument()
            If rptShown Is Nothing Then Exit Sub
            Using dlgSave As New SaveFileDialog
                ' Only PDF is offered, unlike the Crystal Reports viewer, which lets the user pick
                ' among several export formats.
                dlgSave.Filter = "PDF (*.pdf)|*.pdf"
                dlgSave.FileName = rptShown.ReportName & ".pdf"
                If dlgSave.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                Try
                    rptShown.ExportToDisk(ExportFormatType.PortableDocFormat, dlgSave.FileName)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End Using
        End Sub

    End Class

End Namespace
