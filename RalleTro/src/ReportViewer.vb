' Displays a Crystal report in the viewer this class extends, after adapting the report to values
' the caller supplies. The caller sets the connection properties, the content strings and three
' hashtables keyed by report object or section name, assigns the document through ReportName, then
' calls CrystalReportSetting. That call adopts the document and scans every report object and
' section. The scan applies text, layout, font, color, alignment, decimal, date and suppression
' settings, and collects a parameter value for each recognised info field. It then applies the
' logon to each table and hands the document to the viewer. Settings are pipe-separated strings
' read piece by piece through fxGetSelectedWord, and each page the viewer navigates to has its
' object tooltips replaced.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms


''' <summary>
''' Keeps its working state in class fields shared by the scan and logon methods, so the object or
''' table being processed lives in a field rather than a local variable.
''' </summary>
Public Class ReportViewer

#Region "Declaration"

    ''' <summary>
    ''' Joined with a line break, this and sWebSite form the nblCopyright text. That text goes into
    ''' the fallback hashtables and is forced onto the nblCopyright object during the scan.
    ''' </summary>
    Dim sCopyright As String = "Sample Vendor. All rights reserved."
    Dim sWebSite As String = "www.samplevendor.example"

    ''' <summary>
    ''' The document currently shown. sbrCrystalReportSetting replaces it and disposes the old one.
    ''' </summary>
    Dim rptCrystalReport As New ReportDocument
    Dim tblReportTable As CrystalDecisions.CrystalReports.Engine.Table
    ''' <summary>
    ''' Reused for each table in sbrSetLogonInfo: it is read from the table, filled with the stored
    ''' credentials, then applied back.
    ''' </summary>
    Dim logMelvato As CrystalDecisions.Shared.TableLogOnInfo

    ''' <summary>
    ''' Working variables for sbrScanReportObject. They hold the current object cast to its kind and
    ''' are overwritten on every pass of the loop.
    ''' </summary>
    Dim objReportObject As ReportObject
    Dim objTextObject As TextObject
    Dim objFieldObject As FieldObject
    Dim objBlobFieldObject As BlobFieldObject
    Dim objLineObject As LineObject
    Dim objPictureObject As PictureObject
    Dim objBoxObject As BoxObject
    Dim secSection As Section
    ''' <summary>
    ''' Fallback tables used when a hashtable property is set to Nothing. Each such assignment
    ''' clears and refills the same instance, so earlier entries do not survive.
    ''' </summary>
    Dim htLanguage As New Hashtable
    Dim htReportObjectText As New Hashtable
    Dim htReportObjectSetting As New Hashtable

    Dim objFont As Font
    Dim objColor As Color
    Dim aType() As String
    Dim sTemp As String

    ''' <summary>
    ''' Pieces read from a setting string for the object being processed, reused across objects.
    ''' </summary>
    Dim sFontName As String
    Dim sFontStyle As String
    Dim sColor As String
    Dim sAlignment As String

    Dim iFontSize As Short
    Dim iLineStyleCode As Short
    Dim iFontStyleCode As Byte
    ''' <summary>
    ''' Filled by sbrScanReportObject and given to the viewer in sbrCrystalReportSetting. Each
    ''' sbrCrystalReportSetting call starts it afresh before the scan.
    ''' </summary>
    Dim ParameterFields As New ParameterFields
    ''' <summary>
    ''' Replaced by fresh instances for each matching field in the scan before being added to
    ''' ParameterFields.
    ''' </summary>
    Dim ParameterField As New ParameterField
    Dim DiscreteValue As New ParameterDiscreteValue

    ''' <summary>
    ''' sKey and sValue record the name and setting string of the object currently being processed.
    ''' </summary>
    Dim TEMP, sValue, sKey As String

#End Region

#Region "Public Property"
    ''' <summary>
    ''' Selects one of four date styles during the scan. It is 0 unless set.
    ''' </summary>
    Private _DateFormat As Integer
    Private _ServerName As String
    Private _Database As String
    Private _UserID As String
    Private _Password As String
    Private _Company As String
    Private _Branch As String
    Private _Attention As String
    Private _Title As String
    Private _Address As String
    Private _Destination As String
    Private _Remark As String
    Private _Period As String
    Private _Pay As String
    Private _IssueDate As String
    Private _Amount As String
    Private _Sentence1 As String
    Private _Sentence2 As String
    Private _Cross As String
    Private _Account As String
    Private _Organization As String
    Private _Phone As String
    Private _Deposit As Decimal
    ''' <summary>
    ''' These start empty, so a scan without assigned tables changes no text or settings.
    ''' </summary>
    Private _htLanguage As New Hashtable
    Private _htReportObjectText As New Hashtable
    Private _htReportObjectSetting As New Hashtable
    Private _CustomReport As String
    ''' <summary>
    ''' Holds an empty document until ReportName is set. A first CrystalReportSetting call without
    ''' ReportName would show that empty document.
    ''' </summary>
    Private _ReportName As New ReportDocument
    Private _StandardReport As New ReportDocument
#End Region

    ''' <summary>
    ''' The server defaults to "(local)" and the credentials to empty strings. The database and all
    ''' content values stay Nothing until set.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        _ServerName = "(local)"
        _UserID = ""
        _Password = ""

    End Sub

    Public ReadOnly Property verReportViewer() As String
        Get
            Return "1.0"
        End Get
    End Property


#Region "Public Variable and Data Structure"

#End Region


    ''' <summary>
    ''' Reapplies the stored credentials to every table of the document last adopted by
    ''' CrystalReportSetting.
    ''' </summary>
    Public Sub SetLogonInfo()
        sbrSetLogonInfo()
    End Sub

    ''' <summary>
    ''' Runs the whole setup. It reads ReportName and the other properties only at this point, so
    ''' they must be set before the call.
    ''' </summary>
    Public Sub CrystalReportSetting()
        sbrCrystalReportSetting()
    End Sub

#Region "Public Property"


    ''' <summary>
    ''' Nothing and the empty string both fall back to "(local)", because VB's = treats Nothing as
    ''' an empty string.
    ''' </summary>
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    ''' <summary>
    ''' Nothing or an empty string both become "master", by the same comparison rule as ServerName.
    ''' </summary>
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "master"
        End Set
    End Property

    ''' <summary>
    ''' Nothing also passes the = "" test and is stored as an empty string. Any other value is kept
    ''' as given.
    ''' </summary>
    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            _UserID = Value
            If Value = "" Then _UserID = ""
        End Set
    End Property

    ''' <summary>
    ''' Only Nothing is replaced, with an empty string. An empty password is stored as it is.
    ''' </summary>
    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
            If Value Is Nothing Then _Password = ""
        End Set
    End Property

    ''' <summary>
    ''' Read during the next CrystalReportSetting. Only the values 0 to 3 change the date format of
    ''' field objects.
    ''' </summary>
    <Category("_Setting"), Description("Set report Date Format")> _
    Public WriteOnly Property DateFormat() As Int32
        Set(ByVal Value As Int32)
            _DateFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the other content properties, this value reaches the report only through a field object
    ''' named infCompany, sent as parameter pfnCompany.
    ''' </summary>
    <Category("_Content"), Description("Pass to report infCompany")> _
    Public WriteOnly Property Company() As String
        Set(ByVal Value As String)
            _Company = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infBranch")> _
    Public WriteOnly Property Branch() As String
        Set(ByVal Value As String)
            _Branch = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infAttention")> _
    Public WriteOnly Property Attention() As String
        Set(ByVal Value As String)
            _Attention = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infTitle")> _
    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            _Title = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infAddress")> _
    Public WriteOnly Property Address() As String
        Set(ByVal Value As String)
            _Address = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infDestination")> _
    Public WriteOnly Property Destination() As String
        Set(ByVal Value As String)
            _Destination = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infRemark")> _
    Public WriteOnly Property Remark() As String
        Set(ByVal Value As String)
            _Remark = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infPeriod")> _
    Public WriteOnly Property Period() As String
        Set(ByVal Value As String)
            _Period = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infPay")> _
    Public WriteOnly Property Pay() As String
        Set(ByVal Value As String)
            _Pay = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infIssueDate")> _
    Public WriteOnly Property IssueDate() As String
        Set(ByVal Value As String)
            _IssueDate = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infAmount")> _
    Public WriteOnly Property Amount() As String
        Set(ByVal Value As String)
            _Amount = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infSentence1")> _
    Public WriteOnly Property Sentence1() As String
        Set(ByVal Value As String)
            _Sentence1 = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infSentence2")> _
    Public WriteOnly Property Sentence2() As String
        Set(ByVal Value As String)
            _Sentence2 = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infCross")> _
    Public WriteOnly Property Cross() As String
        Set(ByVal Value As String)
            _Cross = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infAccount")> _
    Public WriteOnly Property Account() As String
        Set(ByVal Value As String)
            _Account = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infOrganization")> _
    Public WriteOnly Property Organization() As String
        Set(ByVal Value As String)
            _Organization = Value
        End Set
    End Property

    <Category("_Content"), Description("Pass to report infPhone")> _
    Public WriteOnly Property Phone() As String
        Set(ByVal Value As String)
            _Phone = Value
        End Set
    End Property

    ''' <summary>
    ''' The only non-string content value. If never set, 0 is sent as parameter pfnDeposit.
    ''' </summary>
    <Category("_Content"), Description("Pass to report infDeposit")> _
    Public WriteOnly Property Deposit() As Decimal
        Set(ByVal Value As Decimal)
            _Deposit = Value
        End Set
    End Property

    ''' <summary>
    ''' Entries replace a text object's text when its full name is a key. Nothing swaps in the
    ''' class's own htLanguage, holding only the nblCopyright entry.
    ''' </summary>
    <Category("_Content"), Description("HashTable to change object language")> _
    Public WriteOnly Property Language() As Hashtable
        Set(ByVal Value As Hashtable)
            _htLanguage = Value
            If Value Is Nothing Then
                htLanguage.Clear()
                htLanguage.Add("nblCopyright", sCopyright & vbCrLf & sWebSite)
                _htLanguage = htLanguage
            Else
                _htLanguage = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Keys match the part of a text object's name before its first '0' character, so one entry can
    ''' feed several objects. These entries override Language. Nothing behaves as in Language.
    ''' </summary>
    <Category("_Content"), Description("HashTable to change object Text / Data")> _
    Public WriteOnly Property ReportObjectText() As Hashtable
        Set(ByVal Value As Hashtable)
            If Value Is Nothing Then
                htReportObjectText.Clear()
                htReportObjectText.Add("nblCopyright", sCopyright & vbCrLf & sWebSite)
                _htReportObjectText = htReportObjectText
            Else
                _htReportObjectText = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each value is a pipe-separated string read at indexes 0 to 10: Left, Top, Width, Height,
    ''' font name, font size, font style code, color name, alignment name, decimal places and a
    ''' visible flag. For example, "120|60|2400|240|Arial|9|1|Red|RightAlign|2|True" sets position
    ''' and size, bold 9-point Arial in red, right alignment and two decimals, and keeps the object
    ''' visible.
    ''' </summary>
    <Category("_Content"), Description("HashTable to set object setting")> _
    Public WriteOnly Property ReportObjectSetting() As Hashtable
        Set(ByVal Value As Hashtable)
            If Value Is Nothing Then
                htReportObjectSetting.Clear()
                htReportObjectSetting.Add("nblCopyright", sCopyright & vbCrLf & sWebSite)
                _htReportObjectSetting = htReportObjectSetting
            Else
                _htReportObjectSetting = Value
            End If
        End Set
    End Property

    Public WriteOnly Property CustomReport() As String
        Set(ByVal Value As String)
            _CustomReport = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the reference is stored here. sbrCrystalReportSetting configures the document and later
    ''' disposes it once a different document replaces it.
    ''' </summary>
    Public WriteOnly Property ReportName() As ReportDocument

        Set(ByVal Value As ReportDocument)
            _ReportName = Value

        End Set

    End Property

#End Region

#Region "Property Function"

    ''' <summary>
    ''' Runs on each page change, using the page in e.NewPageNumber. Tooltips are touched only once
    ''' the page view has a document manager.
    ''' </summary>
    Private Sub ReportViewer_Navigate(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.NavigateEventArgs) Handles MyBase.Navigate
        Dim PageViewer As CrystalDecisions.Windows.Forms.PageView = DirectCast(source, CrystalDecisions.Windows.Forms.PageView)
        If Not (PageViewer.ReportDocumentManager Is Nothing) Then
            SupressToolTips(PageViewer, e.NewPageNumber)
        End If
    End Sub

    ''' <summary>
    ''' Fetches the page from the active document and sets the tooltip of every object instance in
    ''' every section to a single tab character (code 9). A page number with no page object ends the
    ''' method without any change.
    ''' </summary>
    Private Sub SupressToolTips(ByVal pViewer As CrystalDecisions.Windows.Forms.PageView, ByVal pPage As Integer)

        Dim pReportDoc As CrystalDecisions.Windows.Forms.ReportDocumentBase = pViewer.GetActiveDocument
        Dim pPageObj As CrystalDecisions.CrystalReports.ViewerObjectModel.PageObject = pReportDoc.GetPage(pPage)
        If pPageObj Is Nothing Then Exit Sub
        Dim pSecInst As CrystalDecisions.CrystalReports.ViewerObjectModel.SectionInstance
        Dim pRFRInst As CrystalDecisions.CrystalReports.ViewerObjectModel.ReportObjectInstance
        For Each pSecInst In pPageObj.SectionInstances
            For Each pRFRInst In pSecInst.ReportObjectInstances
                pRFRInst.ToolTip = Convert.ToChar(9)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Order matters. The document is adopted before logon, the scan fills ParameterFields before
    ''' ParameterFieldInfo reads it, and ReportSource is set last so the viewer receives a fully
    ''' configured document.
    ''' </summary>
    Private Sub sbrCrystalReportSetting()

        DisplayGroupTree = False

        ' Disposes the previously shown document unless the caller passed the same one again. On
        ' the first call, that is the empty document created with the field. The viewer therefore
        ' takes over disposal of each document it is given.
        If rptCrystalReport IsNot _ReportName Then rptCrystalReport.Dispose()
        rptCrystalReport = _ReportName
        ' Sets the logon for the whole document. sbrSetLogonInfo then repeats it table by table.
        rptCrystalReport.SetDatabaseLogon(_UserID, _Password, _ServerName, _Database)
        ParameterFields = New CrystalDecisions.Shared.ParameterFields
        sbrScanReportObject(rptCrystalReport)
        ' Assigned after the scan so the viewer gets every collected parameter. A report with no
        ' info fields gets an empty collection.
        ParameterFieldInfo = ParameterFields
        sbrSetLogonInfo()
        ReportSource = rptCrystalReport


    End Sub

    ''' <summary>
    ''' Copies the stored server, database and credentials into each table's logon info and applies
    ''' it. A document without tables is left as it is.
    ''' </summary>
    Private Sub sbrSetLogonInfo()

        For Each tblReportTable In rptCrystalReport.Database.Tables
            logMelvato = tblReportTable.LogOnInfo
            With logMelvato.ConnectionInfo
                .UserID = _UserID
                .Password = _Password
                .ServerName = _ServerName
                .DatabaseName = _Database
            End With
            tblReportTable.ApplyLogOnInfo(logMelvato)
        Next

    End Sub

    ''' <summary>
    ''' Visits every report object once, branching on its Kind. Objects whose name is not a key in
    ''' the setting table keep their designed layout, though field objects still get date formatting
    ''' and parameters. Sections follow in a second loop. Settings are read up to index 10, so a
    ''' setting string with fewer pieces makes fxGetSelectedWord throw.
    ''' </summary>
    Private Sub sbrScanReportObject(ByVal rptReport As ReportDocument)
        'List all objects of a report and set the value
        For Each objReportObject In rptReport.ReportDefinition.ReportObjects
            If objReportObject.Kind = ReportObjectKind.TextObject Then
                objTextObject = DirectCast(objReportObject, TextObject)
                If _htLanguage.ContainsKey(objTextObject.Name) Then objTextObject.Text = _htLanguage(objTextObject.Name)
                ' The key is the name up to its first '0'. For txtTotal01 the split gives
                ' "txtTotal" and "1", so the entry keyed txtTotal is used. A name without '0' is
                ' looked up whole.
                If _htReportObjectText.ContainsKey(fxGetSelectedWord(objTextObject.Name, "0", 0)) Then objTextObject.Text = _htReportObjectText(fxGetSelectedWord(objTextObject.Name, "0", 0))
                If objTextObject.Name = "nblCopyright" Then objTextObject.Text = sCopyright & vbCrLf & sWebSite
                If _htReportObjectSetting.ContainsKey(objTextObject.Name) Then
                    With objTextObject
                        sKey = .Name
                        sValue = _htReportObjectSetting(.Name)
                        ' nblCopyright keeps its designed layout, font, color and alignment; only
                        ' its suppression can change.
                        If .Name <> "nblCopyright" Then
                            ' Each piece converts implicitly to the property's numeric type, so an
                            ' empty or non-numeric piece raises a cast error.
                            .Left = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 0)
                            .Top = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 1)
                            .Width = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 2)
                            .Height = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 3)

                            sFontName = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 4)
                            iFontSize = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 5)
                            iFontStyleCode = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 6)

                            ' The font is applied only when both a name and a nonzero size are
                            ' given. The style code is cast straight to FontStyle, so 0 is
                            ' Regular, 1 Bold, 2 Italic and 3 Bold with Italic.
                            If sFontName <> "" And iFontSize <> 0 Then

                                objFont = New Font(sFontName, iFontSize, CType(iFontStyleCode, FontStyle))
                                .ApplyFont(objFont)

                            End If

                            ' The color piece is a known color name such as Red. An empty piece
                            ' keeps the designed color.
                            sColor = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 7)
                            If sColor <> "" Then
                                .Color = Color.FromName(sColor)
                            End If

                            sAlignment = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 8)
                            ' Only these six names change alignment. Any other text, including an
                            ' empty piece, keeps the current alignment.
                            Select Case sAlignment
                                Case "DefaultAlign"
                                    .ObjectFormat.HorizontalAlignment = Alignment.DefaultAlign
                                Case "HorizontalCenterAlign"
                                    .ObjectFormat.HorizontalAlignment = Alignment.HorizontalCenterAlign
                                Case "Justified"
                                    .ObjectFormat.HorizontalAlignment = Alignment.Justified
                                Case "LeftAlign"
                                    .ObjectFormat.HorizontalAlignment = Alignment.LeftAlign
                                Case "RightAlign"
                                    .ObjectFormat.HorizontalAlignment = Alignment.RightAlign
                                Case "Decimal"
                                    .ObjectFormat.HorizontalAlignment = Alignment.Decimal
                            End Select

                        End If
                        ' Piece 10 is a visible flag: "True" shows the object and "False"
                        ' suppresses it. nblVersion skips this line, so its suppression stays as
                        ' designed.
                        If .Name <> "nblVersion" Then .ObjectFormat.EnableSuppress = Not CBool(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 10))

                    End With
                End If
            End If

            ' Field objects get layout settings only when they have an entry. Date formatting and
            ' parameter collection below run for every field object.
            If objReportObject.Kind = ReportObjectKind.FieldObject Then
                objFieldObject = DirectCast(objReportObject, FieldObject)
                If _htReportObjectSetting.ContainsKey(objFieldObject.Name) Then
                    With objFieldObject
                        sKey = .Name
                        sValue = _htReportObjectSetting(.Name)

                        ' The same layout, font, color and alignment rules apply as for text
                        ' objects.
                        .Left = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 0)
                        .Top = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 1)
                        .Width = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 2)
                        .Height = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 3)
                        sFontName = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 4)
                        iFontSize = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 5)
                        iFontStyleCode = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 6)

                        If sFontName <> "" And iFontSize <> 0 Then

                            objFont = New Font(sFontName, iFontSize, CType(iFontStyleCode, FontStyle))
                            .ApplyFont(objFont)

                        End If

                        sColor = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 7)
                        If sColor <> "" Then
                            .Color = Color.FromName(sColor)

                        End If

                        sAlignment = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 8)
                        Select Case sAlignment
                            Case "DefaultAlign"
                                .ObjectFormat.HorizontalAlignment = Alignment.DefaultAlign
                            Case "HorizontalCenterAlign"
                                .ObjectFormat.HorizontalAlignment = Alignment.HorizontalCenterAlign
                            Case "Justified"
                                .ObjectFormat.HorizontalAlignment = Alignment.Justified
                            Case "LeftAlign"
                                .ObjectFormat.HorizontalAlignment = Alignment.LeftAlign
                            Case "RightAlign"
                                .ObjectFormat.HorizontalAlignment = Alignment.RightAlign
                            Case "Decimal"
                                .ObjectFormat.HorizontalAlignment = Alignment.Decimal
                        End Select

                        ' Decimal places come from piece 9. Any failure here is swallowed so the
                        ' visible flag still applies.
                        Try
                            .FieldFormat.NumericFormat.DecimalPlaces = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 9)
                        Catch ex As Exception


                        End Try


                        .ObjectFormat.EnableSuppress = Not CBool(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 10))


                    End With
                End If

                ' Errors are swallowed so the scan moves on to the next object.
                Try
                    With objFieldObject.FieldFormat.DateFormat
                        ' 0 gives numeric day with short month; 1 is all numeric; 2 is numeric
                        ' with leading zeros; 3 is a leading-zero day with short month. All four
                        ' use a short year. Any other value leaves the designed date format.
                        Select Case _DateFormat
                            Case 0
                                .DayFormat = DayFormat.NumericDay
                                .MonthFormat = MonthFormat.ShortMonth
                                .YearFormat = YearFormat.ShortYear

                            Case 1
                                .DayFormat = DayFormat.NumericDay
                                .MonthFormat = MonthFormat.NumericMonth
                                .YearFormat = YearFormat.ShortYear

                            Case 2
                                .DayFormat = DayFormat.LeadingZeroNumericDay
                                .MonthFormat = MonthFormat.LeadingZeroNumericMonth
                                .YearFormat = YearFormat.ShortYear

                            Case 3
                                .DayFormat = DayFormat.LeadingZeroNumericDay
                                .MonthFormat = MonthFormat.ShortMonth
                                .YearFormat = YearFormat.ShortYear
                        End Select
                    End With

                Catch ex As Exception
                End Try

                ' A field named infX sends the X property as the current value of parameter pfnX.
                ' Each case builds fresh ParameterField and ParameterDiscreteValue objects so the
                ' entries in the collection stay distinct. Fields with other names add nothing.
                Select Case objFieldObject.Name
                    Case "infCompany"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnCompany"
                        DiscreteValue.Value = _Company
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infBranch"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnBranch"
                        DiscreteValue.Value = _Branch
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infAttention"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnAttention"
                        DiscreteValue.Value = _Attention
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infTitle"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnTitle"
                        DiscreteValue.Value = _Title
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infAddress"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnAddress"
                        DiscreteValue.Value = _Address
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infDestination"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnDestination"
                        DiscreteValue.Value = _Destination
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infRemark"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnRemark"
                        DiscreteValue.Value = _Remark
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infPeriod"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnPeriod"
                        DiscreteValue.Value = _Period
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infPay"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnPay"
                        DiscreteValue.Value = _Pay
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infIssueDate"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnIssueDate"
                        DiscreteValue.Value = _IssueDate
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infAmount"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnAmount"
                        DiscreteValue.Value = _Amount
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infSentence1"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnSentence1"
                        DiscreteValue.Value = _Sentence1
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infSentence2"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnSentence2"
                        DiscreteValue.Value = _Sentence2
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infCross"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnCross"
                        DiscreteValue.Value = _Cross
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infAccount"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnAccount"
                        DiscreteValue.Value = _Account
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infOrganization"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnOrganization"
                        DiscreteValue.Value = _Organization
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infPhone"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnPhone"
                        DiscreteValue.Value = _Phone
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)
                    Case "infDeposit"
                        DiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
                        ParameterField = New CrystalDecisions.Shared.ParameterField
                        ParameterField.ParameterFieldName = "pfnDeposit"
                        DiscreteValue.Value = _Deposit
                        ParameterField.CurrentValues.Add(DiscreteValue)
                        ParameterFields.Add(ParameterField)

                End Select


            End If

            ' Blob fields read only position, size and the visible flag.
            If objReportObject.Kind = ReportObjectKind.BlobFieldObject Then
                objBlobFieldObject = DirectCast(objReportObject, BlobFieldObject)
                If _htReportObjectSetting.ContainsKey(objBlobFieldObject.Name) Then
                    With objBlobFieldObject
                        sKey = .Name
                        sValue = _htReportObjectSetting(.Name)

                        .Left = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 0)
                        .Top = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 1)

                        ' Width and height are used only if both are at least 8. Otherwise the
                        ' object shrinks to 8 by 8 and is hidden regardless of piece 10. For
                        ' "0|0|5|100|...", width 5 fails the test, giving an 8 by 8 hidden object.
                        If CInt(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 2)) >= 8 And CInt(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 3)) >= 8 Then
                            .Width = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 2)
                            .Height = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 3)
                            .ObjectFormat.EnableSuppress = Not CBool(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 10))
                        Else
                            .Width = 8
                            .Height = 8
                            .ObjectFormat.EnableSuppress = True
                        End If

                    End With
                End If
            End If

            If objReportObject.Kind = ReportObjectKind.LineObject Then
                objLineObject = DirectCast(objReportObject, LineObject)
                If _htReportObjectSetting.ContainsKey(objLineObject.Name) Then
                    With objLineObject
                        ' Line objects reuse slots. Piece 3, the height slot, holds the thickness,
                        ' and piece 6, the font style slot, holds the line style: 1 for dash, 2
                        ' for dot, anything else for solid. The code goes into a Byte, so values
                        ' above 255 fail to convert.
                        .LineThickness = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 3)
                        iFontStyleCode = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 6)
                        Select Case iFontStyleCode
                            Case 1
                                .LineStyle = LineStyle.DashLine
                            Case 2
                                .LineStyle = LineStyle.DotLine
                            Case Else
                                .LineStyle = LineStyle.SingleLine
                        End Select

                        ' The color piece sets the line color here rather than a text color.
                        sColor = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 7)
                        If sColor <> "" Then .LineColor = Color.FromName(sColor)
                        .ObjectFormat.EnableSuppress = Not CBool(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 10))

                    End With
                End If
            End If

            If objReportObject.Kind = ReportObjectKind.BoxObject Then
                objBoxObject = DirectCast(objReportObject, BoxObject)
                If _htReportObjectSetting.ContainsKey(objBoxObject.Name) Then
                    With objBoxObject
                        ' Boxes and pictures honour only the visible flag in piece 10.
                        .ObjectFormat.EnableSuppress = Not CBool(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 10))
                    End With
                End If
            End If

            If objReportObject.Kind = ReportObjectKind.PictureObject Then
                objPictureObject = DirectCast(objReportObject, PictureObject)
                If _htReportObjectSetting.ContainsKey(objPictureObject.Name) Then
                    With objPictureObject
                        .ObjectFormat.EnableSuppress = Not CBool(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 10))
                    End With
                End If
            End If

        Next

        ' Sections are matched by their own names in the same setting table and use only the
        ' height, color and visible pieces.
        For Each secSection In rptReport.ReportDefinition.Sections
            If _htReportObjectSetting.ContainsKey(secSection.Name) Then
                With secSection
                    ' A bad height shows a message with the section name, its setting string and
                    ' the error. The color and suppression steps still run afterwards.
                    Try
                        .Height = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 3)
                    Catch ex As Exception
                        MsgBox(.Name & "'s height = " & _htReportObjectSetting(.Name) & vbCrLf & ex.Message)
                    End Try
                    sColor = fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 7)
                    ' For sections, the color piece fills the background.
                    If sColor <> "" Then .SectionFormat.BackgroundColor = Color.FromName(sColor)
                    .SectionFormat.EnableSuppress = Not CBool(fxGetSelectedWord(_htReportObjectSetting(.Name), "|", 10))
                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the piece of sWholeSentence at zero-based position iSequent after splitting on
    ''' chrSpliter. Nothing and the empty string both return an empty string. For "10|20|30" with
    ''' "|" and 1, the result is "20". An index past the last piece throws IndexOutOfRangeException.
    ''' </summary>
    Public Function fxGetSelectedWord(ByVal sWholeSentence As String, ByVal chrSpliter As Char, ByVal iSequent As Byte) As String

        If sWholeSentence = Nothing Then
            fxGetSelectedWord = ""
            Exit Function
        End If

        Dim strTemp() As String

        strTemp = sWholeSentence.Split(chrSpliter)

        Return strTemp(iSequent)

    End Function
#End Region

    ''' <summary>
    ''' Yes is numbered 0 and No is 1.
    ''' </summary>
    Public Enum eBoolean
        Yes = 0
        No = 1
    End Enum

End Class
