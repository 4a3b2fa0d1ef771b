' Stand-in for Crystal Reports: the report object model of CrystalDecisions.CrystalReports.Engine. A report
' is a list of tables (with the links between them), sections and named objects in those sections; the
' typed report classes declare them through ReportClass, ReportDocument.Load reads them from a plain
' XML file. The rows are read from SQL Server when the report is shown, printed or exported (ReportPage.vb).

Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

#Region "Formats"

    Public Class ObjectFormat
        Public EnableSuppress As Boolean
        Public HorizontalAlignment As Alignment = Alignment.DefaultAlign
    End Class

    Public Class SectionFormat
        Public EnableSuppress As Boolean
        Public BackgroundColor As Color = Color.White
    End Class

    Public Class NumericFieldFormat
        ''' <summary>Used for values with a fraction; whole numbers print without decimals.</summary>
        Public DecimalPlaces As Integer = 2
    End Class

    Public Class DateFieldFormat
        Public DayFormat As DayFormat = DayFormat.NumericDay
        Public MonthFormat As MonthFormat = MonthFormat.NumericMonth
        Public YearFormat As YearFormat = YearFormat.LongYear
    End Class

    Public Class FieldFormat
        Public ReadOnly NumericFormat As New NumericFieldFormat
        Public ReadOnly DateFormat As New DateFieldFormat
    End Class

#End Region

#Region "Report objects"

    ''' <summary>
    ''' Positions and sizes are in twips (1440 to the inch); on the text page 120 twips make one
    ''' column and 240 twips one line.
    ''' </summary>
    Public MustInherit Class ReportObject
        Private ReadOnly _Name As String
        Public Left As Integer
        Public Top As Integer
        Public Width As Integer = 1440
        Public Height As Integer = 240
        Public ReadOnly ObjectFormat As New ObjectFormat

        Protected Sub New(ByVal sName As String)
            _Name = sName
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _Name
            End Get
        End Property

        Public MustOverride ReadOnly Property Kind() As ReportObjectKind
    End Class

    ''' <summary>Text and field objects share a font and a colour.</summary>
    Public MustInherit Class FontObject : Inherits ReportObject
        Private _Font As New Font("Arial", 9)
        Public Color As Color = Color.Black

        Protected Sub New(ByVal sName As String)
            MyBase.New(sName)
        End Sub

        Public ReadOnly Property Font() As Font
            Get
                Return _Font
            End Get
        End Property

        Public Sub ApplyFont(ByVal objFont As Font)
            _Font = objFont
        End Sub
    End Class

    Public Class TextObject : Inherits FontObject
        Public Text As String

        Friend Sub New(ByVal sName As String, ByVal sText As String)
            MyBase.New(sName)
            Text = sText
        End Sub

        Public Overrides ReadOnly Property Kind() As ReportObjectKind
            Get
                Return ReportObjectKind.TextObject
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Shows a database field "{Table.Field}" (negated: "-{Table.Field}"), a parameter "{?Name}", or
    ''' Sum({Table.Field}) / Count({Table.Field}) over all rows.
    ''' </summary>
    Public Class FieldObject : Inherits FontObject
        Public ReadOnly FieldFormat As New FieldFormat
        Friend ReadOnly DataSource As String

        Friend Sub New(ByVal sName As String, ByVal sDataSource As String)
            MyBase.New(sName)
            DataSource = sDataSource
        End Sub

        Public Overrides ReadOnly Property Kind() As ReportObjectKind
            Get
                Return ReportObjectKind.FieldObject
            End Get
        End Property
    End Class

    ''' <summary>An image field; the text page leaves its place empty.</summary>
    Public Class BlobFieldObject : Inherits ReportObject
        Friend Sub New(ByVal sName As String)
            MyBase.New(sName)
        End Sub

        Public Overrides ReadOnly Property Kind() As ReportObjectKind
            Get
                Return ReportObjectKind.BlobFieldObject
            End Get
        End Property
    End Class

    Public Class LineObject : Inherits ReportObject
        Public LineStyle As LineStyle = LineStyle.SingleLine
        Public LineColor As Color = Color.Black
        Public LineThickness As Integer = 20

        Friend Sub New(ByVal sName As String)
            MyBase.New(sName)
            Height = 0
        End Sub

        Public Overrides ReadOnly Property Kind() As ReportObjectKind
            Get
                Return ReportObjectKind.LineObject
            End Get
        End Property
    End Class

    Public Class BoxObject : Inherits ReportObject
        Friend Sub New(ByVal sName As String)
            MyBase.New(sName)
        End Sub

        Public Overrides ReadOnly Property Kind() As ReportObjectKind
            Get
                Return ReportObjectKind.BoxObject
            End Get
        End Property
    End Class

    Public Class PictureObject : Inherits ReportObject
        Friend Sub New(ByVal sName As String)
            MyBase.New(sName)
        End Sub

        Public Overrides ReadOnly Property Kind() As ReportObjectKind
            Get
                Return ReportObjectKind.PictureObject
            End Get
        End Property
    End Class

    Public Class ReportObjects : Inherits List(Of ReportObject)
        Default Public Overloads ReadOnly Property Item(ByVal sName As String) As ReportObject
            Get
                Return Find(Function(o) String.Equals(o.Name, sName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A band of the page. A detail section prints once for each row; the others print once, in
    ''' the order they were declared, showing the first row's values.
    ''' </summary>
    Public Class Section
        Private ReadOnly _Name As String
        Public Height As Integer = 240
        Public ReadOnly SectionFormat As New SectionFormat
        Friend ReadOnly IsDetail As Boolean
        Friend ReadOnly Objects As New List(Of ReportObject)

        Friend Sub New(ByVal sName As String, ByVal bDetail As Boolean)
            _Name = sName
            IsDetail = bDetail
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _Name
            End Get
        End Property
    End Class

    Public Class Sections : Inherits List(Of Section)
        Default Public Overloads ReadOnly Property Item(ByVal sName As String) As Section
            Get
                Return Find(Function(s) String.Equals(s.Name, sName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly ReportObjects As New ReportObjects
        Public ReadOnly Sections As New Sections
    End Class

#End Region

#Region "Database"

    ''' <summary>
    ''' A table of the report. Name is how formulas call it ({Name.Field}); Location is the table
    ''' or view read, which differs where one table is used twice under two names.
    ''' </summary>
    Public Class Table
        Private ReadOnly _Name As String
        Friend ReadOnly Location As String
        Friend ReadOnly Link As String
        Friend ReadOnly LeftJoin As Boolean
        Private _LogOnInfo As New TableLogOnInfo

        Friend Sub New(ByVal sName As String, ByVal sLocation As String, ByVal sLink As String, ByVal bLeftJoin As Boolean)
            _Name = sName
            Location = sLocation
            Link = sLink
            LeftJoin = bLeftJoin
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _Name
            End Get
        End Property

        Public ReadOnly Property LogOnInfo() As TableLogOnInfo
            Get
                Return _LogOnInfo
            End Get
        End Property

        Public Sub ApplyLogOnInfo(ByVal objLogOnInfo As TableLogOnInfo)
            _LogOnInfo = objLogOnInfo
        End Sub
    End Class

    Public Class Tables : Inherits List(Of Table)
        Default Public Overloads ReadOnly Property Item(ByVal sName As String) As Table
            Get
                Return Find(Function(t) String.Equals(t.Name, sName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class ReportDatabase
        Public ReadOnly Tables As New Tables
    End Class

    Public Class PrintOptions
        Public PaperOrientation As PaperOrientation = PaperOrientation.DefaultPaperOrientation
        Public PaperSize As PaperSize = PaperSize.DefaultPaperSize
        Public PrinterName As String = ""
    End Class

#End Region

#Region "ReportDocument"

    ''' <summary>
    ''' A report: its definition (typed report class or file), logon, selection formula and the
    ''' parameter values last given by a viewer.
    ''' </summary>
    Public Class ReportDocument : Inherits System.ComponentModel.Component

        Private _ReportDefinition As New ReportDefinition
        Private _Database As New ReportDatabase
        Private ReadOnly _PrintOptions As New PrintOptions
        Friend SortFields As New List(Of String)
        Friend ParameterValues As New ParameterFields
        Friend FileName As String
        Public RecordSelectionFormula As String = ""

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return _ReportDefinition
            End Get
        End Property

        Public ReadOnly Property Database() As ReportDatabase
            Get
                Return _Database
            End Get
        End Property

        Public ReadOnly Property PrintOptions() As PrintOptions
            Get
                Return _PrintOptions
            End Get
        End Property

        ''' <summary>Gives every table of the report the same server, database and sign-in.</summary>
        Public Sub SetDatabaseLogon(ByVal sUser As String, ByVal sPassword As String, ByVal sServer As String, ByVal sDatabase As String)
            For Each tbl As Table In _Database.Tables
                Dim objLogOn As New TableLogOnInfo
                With objLogOn.ConnectionInfo
                    .UserID = sUser
                    .Password = sPassword
                    .ServerName = sServer
                    .DatabaseName = sDatabase
                End With
                tbl.ApplyLogOnInfo(objLogOn)
            Next
        End Sub

        ''' <summary>
        ''' Reads a report definition written as XML (see ReportFile.vb), replacing this document's
        ''' tables, sections and objects.
        ''' </summary>
        Public Sub Load(ByVal sFileName As String)
            _ReportDefinition = New ReportDefinition
            _Database = New ReportDatabase
            SortFields = New List(Of String)
            RecordSelectionFormula = ""
            ReportFile.Read(Me, sFileName)
            FileName = sFileName
        End Sub

        ''' <summary>
        ''' Prints the page through the printer named in PrintOptions (or the default one). Where no
        ''' printer is installed, the page is written to a text file in the temp folder.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal bCollated As Boolean, ByVal iStartPage As Integer, ByVal iEndPage As Integer)
            Dim objPage As New ReportPage(Me)
            objPage.Print(nCopies)
        End Sub

        ''' <summary>Releases the loaded report: its tables, sections and objects are dropped until a Load.</summary>
        Public Sub Close()
            _ReportDefinition = New ReportDefinition
            _Database = New ReportDatabase
            SortFields = New List(Of String)
            FileName = Nothing
        End Sub

        Public Sub ExportToDisk(ByVal eFormat As ExportFormatType, ByVal sFileName As String)
            Dim objPage As New ReportPage(Me)
            objPage.WritePdf(sFileName)
        End Sub

        Friend ReadOnly Property ReportName() As String
            Get
                If FileName <> "" Then Return Path.GetFileNameWithoutExtension(FileName)
                Return [GetType]().Name
            End Get
        End Property

#Region "Declaring"

        Friend Function DeclareTable(ByVal sName As String, ByVal sLink As String, ByVal bLeftJoin As Boolean, ByVal sLocation As String) As Table
            If sLocation = "" Then sLocation = sName
            Dim tbl As New Table(sName, sLocation, sLink, bLeftJoin)
            _Database.Tables.Add(tbl)
            Return tbl
        End Function

        Friend Function DeclareSection(ByVal sName As String, ByVal bDetail As Boolean) As Section
            Dim sec As New Section(sName, bDetail)
            _ReportDefinition.Sections.Add(sec)
            Return sec
        End Function

        ''' <summary>
        ''' Puts the object into the last declared section (a first section "Section1" is made if
        ''' there is none). A negative left places it after the objects already on its line.
        ''' </summary>
        Friend Function DeclareObject(Of T As ReportObject)(ByVal obj As T, ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iWidth As Integer) As T
            With _ReportDefinition
                If .Sections.Count = 0 Then DeclareSection("Section1", False)
                Dim sec As Section = .Sections(.Sections.Count - 1)
                If iLeft < 0 Then
                    iLeft = 0
                    For Each objOther As ReportObject In sec.Objects
                        If objOther.Top = iTop Then iLeft = Math.Max(iLeft, objOther.Left + objOther.Width)
                    Next
                End If
                obj.Left = iLeft
                obj.Top = iTop
                If iWidth > 0 Then obj.Width = iWidth
                sec.Objects.Add(obj)
                .ReportObjects.Add(obj)
            End With
            Return obj
        End Function

#End Region

    End Class

    ''' <summary>
    ''' Base of the typed report classes. A subclass declares its report in its constructor, e.g.
    ''' <code>
    ''' AddTable("Bank")
    ''' AddTable("Communication", "{Bank.CommunicationID} = {Communication.CommunicationID}", True)
    ''' AddSort("{Bank.BankName}")
    ''' AddSection("secPageHeader")
    ''' AddText("nblTitle", "Bank Detail")
    ''' AddField("infTitle", "{?pfnTitle}")
    ''' AddSection("secDetail", True)
    ''' AddField("fieBankName", "{Bank.BankName}", 0, 0, 2880)
    ''' </code>
    ''' </summary>
    Public Class ReportClass : Inherits ReportDocument

        ''' <summary>
        ''' sLink joins this table to one declared before it ("{A.X} = {B.X}"); the first table
        ''' needs none. sLocation names the table read when it differs from sName.
        ''' </summary>
        Protected Function AddTable(ByVal sName As String, Optional ByVal sLink As String = "", Optional ByVal bLeftJoin As Boolean = False, Optional ByVal sLocation As String = "") As Table
            Return DeclareTable(sName, sLink, bLeftJoin, sLocation)
        End Function

        ''' <summary>Rows are ordered by the sort fields in the order they are added.</summary>
        Protected Sub AddSort(ByVal sField As String)
            SortFields.Add(sField)
        End Sub

        Protected Function AddSection(ByVal sName As String, Optional ByVal bDetail As Boolean = False) As Section
            Return DeclareSection(sName, bDetail)
        End Function

        Protected Function AddText(ByVal sName As String, ByVal sText As String, Optional ByVal iLeft As Integer = -1, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0) As TextObject
            Return DeclareObject(New TextObject(sName, sText), iLeft, iTop, iWidth)
        End Function

        Protected Function AddField(ByVal sName As String, ByVal sDataSource As String, Optional ByVal iLeft As Integer = -1, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0) As FieldObject
            Return DeclareObject(New FieldObject(sName, sDataSource), iLeft, iTop, iWidth)
        End Function

        Protected Function AddBlobField(ByVal sName As String, Optional ByVal iLeft As Integer = -1, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0) As BlobFieldObject
            Return DeclareObject(New BlobFieldObject(sName), iLeft, iTop, iWidth)
        End Function

        Protected Function AddLine(ByVal sName As String, Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0) As LineObject
            Return DeclareObject(New LineObject(sName), iLeft, iTop, iWidth)
        End Function

        Protected Function AddBox(ByVal sName As String, Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0) As BoxObject
            Return DeclareObject(New BoxObject(sName), iLeft, iTop, iWidth)
        End Function

        Protected Function AddPicture(ByVal sName As String, Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0) As PictureObject
            Return DeclareObject(New PictureObject(sName), iLeft, iTop, iWidth)
        End Function

    End Class

#End Region

End Namespace
