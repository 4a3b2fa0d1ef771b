''' <summary>
''' Base of the program's own lists (ls), sheets (sh) and records (rc): the page parts they share,
''' declared through ReportClass. Columns are named by a stem: the heading is the text object
''' nbl&lt;stem&gt;, the detail field fie&lt;stem&gt; and its total sum&lt;stem&gt;, so the decimal
''' places clsMDIClass gives by name (Amount, Quantity, Cost, Price ...) reach them.
''' </summary>
Public MustInherit Class EagleReport : Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

#Region "Declaration"

    Private Const PAGE_WIDTH As Integer = 11520

    Private ReadOnly htColumnSource As New Hashtable
    Private ReadOnly htColumnLeft As New Hashtable
    Private ReadOnly htColumnWidth As New Hashtable

#End Region

#Region "Page parts"

    ''' <summary>
    ''' Head of a list: the organization and its address, then the title and note the list form
    ''' passes (infCompany, infAddress, infTitle, infRemark). The column headings follow in
    ''' secPageHeader.
    ''' </summary>
    Protected Sub sbrAddListHeader()
        AddSection("secReportHeader")
        AddField("infCompany", "{?pfnCompany}", 0, 0, PAGE_WIDTH)
        AddField("infAddress", "{?pfnAddress}", 0, 240, PAGE_WIDTH)
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 240, PAGE_WIDTH)
        AddField("infRemark", "{?pfnRemark}", 0, 480, PAGE_WIDTH)
    End Sub

    ''' <summary>
    ''' Letterhead of a sheet (the objects shLetterHead places): the organization's images, its name,
    ''' registration no. and location and contact. sTable is the document's table, whose
    ''' OrganizationID picks the organization ("" where Organization is the report's first table);
    ''' its company is read as OrganizationCompany.
    ''' </summary>
    Protected Sub sbrAddLetterHead(ByVal sTable As String)
        If sTable = "" Then
            AddTable("Organization")
        Else
            AddTable("Organization", "{" & sTable & ".OrganizationID} = {Organization.OrganizationID}")
        End If
        AddTable("OrganizationCompany", "{Organization.CompanyID} = {OrganizationCompany.CompanyID}", True, "Company")
        AddSection("secReportHeader")
        AddBlobField("imgLogo", 0, 0, 720)
        AddField("fieOrganizationName", "{OrganizationCompany.CompanyName}", 720, 0, 3720)
        AddField("fieRegistrationNo", "{OrganizationCompany.RegistrationNo}", 4440, 0, 2880)
        AddField("fieLocationContact", "{Organization.LocationContact}", 720, 360, 6600)
        AddBlobField("imgArtisticName", 7440, 0, 1440)
        AddBlobField("imgAccreditor", 8880, 0, 720)
        AddBlobField("imgCertificationBody", 9600, 0, 720)
        AddBlobField("imgTradeMark", 10320, 0, 720)
    End Sub

    ''' <summary>Foot of every page: the copyright line the viewer fills in.</summary>
    Protected Sub sbrAddPageFooter()
        AddSection("secPageFooter")
        AddText("nblCopyright", "", 0, 240, PAGE_WIDTH)
    End Sub

    ''' <summary>A heading nbl&lt;stem&gt; and, after it, the field fie&lt;stem&gt;, on line iTop from iLeft.</summary>
    Protected Sub sbrAddEntry(ByVal sStem As String, ByVal sHeading As String, ByVal sSource As String, ByVal iLeft As Integer, ByVal iTop As Integer, Optional ByVal iWidth As Integer = 3600)
        AddText("nbl" & sStem, sHeading, iLeft, iTop, 1680)
        AddField("fie" & sStem, sSource, iLeft + 1680, iTop, iWidth)
    End Sub

#End Region

#Region "Columns"

    ''' <summary>
    ''' Headings on line iTop of the section declared last, then secDetail with one field a column.
    ''' Each column is "Stem|Heading|Source|Width", the source "{Table.Field}" and the width in
    ''' twips; columns stand side by side from the left margin.
    ''' </summary>
    Protected Sub sbrAddColumns(ByVal iTop As Integer, ByVal ParamArray asColumn() As String)
        Dim iLeft As Integer = 0
        For Each sColumn As String In asColumn
            Dim aPart() As String = sColumn.Split("|"c)
            AddText("nbl" & aPart(0), aPart(1), iLeft, iTop, CInt(aPart(3)))
            htColumnSource(aPart(0)) = aPart(2)
            htColumnLeft(aPart(0)) = iLeft
            htColumnWidth(aPart(0)) = CInt(aPart(3))
            iLeft += CInt(aPart(3))
        Next
        AddLine("linHeading", 0, iTop + 240, Math.Max(iLeft, PAGE_WIDTH))
        AddSection("secDetail", True)
        For Each sColumn As String In asColumn
            Dim sStem As String = sColumn.Split("|"c)(0)
            AddField("fie" & sStem, CStr(htColumnSource(sStem)), CInt(htColumnLeft(sStem)), 0, CInt(htColumnWidth(sStem)))
        Next
    End Sub

    ''' <summary>secReportFooter with the sum of each named column, under its column.</summary>
    Protected Sub sbrAddTotals(ByVal ParamArray asStem() As String)
        AddSection("secReportFooter")
        AddLine("linTotal", 0, 0, PAGE_WIDTH)
        AddText("nblTotal", "Total", 0, 240, 1440)
        For Each sStem As String In asStem
            AddField("sum" & sStem, "Sum(" & CStr(htColumnSource(sStem)) & ")", CInt(htColumnLeft(sStem)), 240, CInt(htColumnWidth(sStem)))
        Next
    End Sub

#End Region

End Class
