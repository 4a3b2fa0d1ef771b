' Stand-in for Crystal Reports: reads a report's rows from SQL Server (System.Data.SqlClient) with its
' logon and selection formula, and lays the report out as one text page: each shown section in order,
' the detail section once per row, objects placed by their position (120 twips a column, 240 a line).
' The same page is shown by the viewer, printed and exported.

Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports CrystalDecisions.CrystalReports.ViewerObjectModel
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Class ReportPage

        Private Const TWIPS_PER_COLUMN As Integer = 120
        Private Const TWIPS_PER_LINE As Integer = 240

        Private ReadOnly rptReport As ReportDocument
        Private ReadOnly dtRows As New DataTable
        ''' <summary>Column of dtRows holding each "{Table.Field}" shown or summed.</summary>
        Private ReadOnly htColumn As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly lstLine As New List(Of String)
        Friend ReadOnly PageObject As New PageObject

        ''' <summary>Reads the rows and lays out the page.</summary>
        Friend Sub New(ByVal rptSource As ReportDocument)
            rptReport = rptSource
            sbrReadRows()
            For Each sec As Section In rptReport.ReportDefinition.Sections
                If Not sec.SectionFormat.EnableSuppress Then
                    Dim objInstance As New SectionInstance(sec.Name)
                    PageObject.SectionInstances.Add(objInstance)
                    If sec.IsDetail Then
                        For Each dr As DataRow In dtRows.Rows
                            sbrAddSection(sec, dr, objInstance)
                        Next
                    Else
                        ' Every section that is not a detail section is written once, filled from
                        ' the first row. A page header therefore appears only once, at the top of
                        ' this single text page, where Crystal Reports repeats it at the top of
                        ' each printed page.
                        sbrAddSection(sec, If(dtRows.Rows.Count > 0, dtRows.Rows(0), Nothing), objInstance)
                    End If
                End If
            Next
        End Sub

        Friend ReadOnly Property Lines() As List(Of String)
            Get
                Return lstLine
            End Get
        End Property

        Friend ReadOnly Property Text() As String
            Get
                Return String.Join(vbCrLf, lstLine.ToArray)
            End Get
        End Property

#Region "Rows"

        Private Shared Function fcnFieldOf(ByVal sDataSource As String) As String
            Dim iOpen As Integer = sDataSource.IndexOf("{"c)
            Dim iClose As Integer = sDataSource.IndexOf("}"c)
            If iOpen < 0 Or iClose < iOpen Then Return ""
            Dim sField As String = sDataSource.Substring(iOpen + 1, iClose - iOpen - 1).Trim
            If sField.StartsWith("?") Then Return ""
            Return sField
        End Function

        Private Sub sbrReadRows()
            Dim tables As Tables = rptReport.Database.Tables
            If tables.Count = 0 Then Exit Sub

            Dim lstSelect As New List(Of String)
            For Each obj As ReportObject In rptReport.ReportDefinition.ReportObjects
                If TypeOf obj Is FieldObject Then
                    Dim sField As String = fcnFieldOf(DirectCast(obj, FieldObject).DataSource)
                    If sField <> "" AndAlso Not htColumn.ContainsKey(sField) Then
                        htColumn.Add(sField, htColumn.Count)
                        lstSelect.Add(SelectionFormula.FieldToSql(sField) & " AS [c" & lstSelect.Count & "]")
                    End If
                End If
            Next
            If lstSelect.Count = 0 Then lstSelect.Add("1 AS [c0]")

            Using cmd As New SqlCommand
                Dim sb As New StringBuilder("SELECT " & String.Join(", ", lstSelect.ToArray))
                For i As Integer = 0 To tables.Count - 1
                    Dim sTable As String = "[" & tables(i).Location & "] AS [" & tables(i).Name & "]"
                    If i = 0 Then
                        sb.Append(" FROM " & sTable)
                    ElseIf tables(i).Link = "" Then
                        sb.Append(" CROSS JOIN " & sTable)
                    Else
                        sb.Append(If(tables(i).LeftJoin, " LEFT JOIN ", " INNER JOIN ") & sTable & " ON " & SelectionFormula.ToSql(tables(i).Link, cmd, rptReport.ParameterValues))
                    End If
                Next
                If rptReport.RecordSelectionFormula <> "" Then
                    sb.Append(" WHERE " & SelectionFormula.ToSql(rptReport.RecordSelectionFormula, cmd, rptReport.ParameterValues))
                End If
                If rptReport.SortFields.Count > 0 Then
                    sb.Append(" ORDER BY " & String.Join(", ", rptReport.SortFields.ConvertAll(Function(s) SelectionFormula.FieldToSql(s)).ToArray))
                End If
                cmd.CommandText = sb.ToString

                Using cn As New SqlConnection(tables(0).LogOnInfo.ConnectionInfo.ConnectionString)
                    cmd.Connection = cn
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dtRows)
                    End Using
                End Using
            End Using
        End Sub

#End Region

#Region "Layout"

        Private Sub sbrAddSection(ByVal sec As Section, ByVal dr As DataRow, ByVal objInstance As SectionInstance)
            Dim iFirst As Integer = lstLine.Count
            For Each obj As ReportObject In sec.Objects
                If obj.ObjectFormat.EnableSuppress Then Continue For
                objInstance.ReportObjectInstances.Add(New ReportObjectInstance(obj.Name))
                Dim sText As String = fcnObjectText(obj, dr)
                If sText Is Nothing Then Continue For
                ' Positions are rounded down to whole lines and columns. When text would overlap
                ' what a line already holds, fcnPlace moves it right. Crystal Reports instead
                ' draws each object at its exact position and lets objects overlap.
                Dim iLine As Integer = iFirst + obj.Top \ TWIPS_PER_LINE
                For Each sPart As String In sText.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                    Do While lstLine.Count <= iLine
                        lstLine.Add("")
                    Loop
                    lstLine(iLine) = fcnPlace(lstLine(iLine), obj.Left \ TWIPS_PER_COLUMN, sPart)
                    iLine += 1
                Next
            Next
        End Sub

        ''' <summary>Writes sText from column iColumn, or after what the line already holds there.</summary>
        Private Shared Function fcnPlace(ByVal sLine As String, ByVal iColumn As Integer, ByVal sText As String) As String
            If sLine.TrimEnd.Length > iColumn Then Return sLine.TrimEnd & " " & sText
            Return sLine.PadRight(iColumn) & sText
        End Function

        ''' <summary>What an object shows on the page; Nothing for images, boxes and pictures.</summary>
        Private Function fcnObjectText(ByVal obj As ReportObject, ByVal dr As DataRow) As String
            ' Text, line and field objects are the only ones that show anything. Boxes, pictures
            ' and blob fields give Nothing and leave no mark on the page, whereas Crystal Reports
            ' draws them.
            Select Case obj.Kind
                Case ReportObjectKind.TextObject
                    Return DirectCast(obj, TextObject).Text & ""
                Case ReportObjectKind.LineObject
                    Return New String("-"c, Math.Max(1, obj.Width \ TWIPS_PER_COLUMN))
                Case ReportObjectKind.FieldObject
                    Dim objField As FieldObject = DirectCast(obj, FieldObject)
                    Dim sSource As String = objField.DataSource.Trim
                    Dim sField As String = fcnFieldOf(sSource)
                    If sField = "" Then
                        Dim oValue As Object = Nothing
                        If sSource.StartsWith("{?") Then rptReport.ParameterValues.TryGetValue(sSource.Trim("{"c, "}"c, "?"c), oValue)
                        Return fcnFormat(objField, oValue)
                    End If
                    Dim iColumn As Integer = htColumn(sField)
                    ' A summary is recognised only by "Sum" or "Count" at the start of the data
                    ' source, and it always covers every row read. Any other formula text around
                    ' the braced field is ignored.
                    If sSource.StartsWith("Sum", StringComparison.OrdinalIgnoreCase) Then
                        Dim dTotal As Decimal = 0
                        For Each drRow As DataRow In dtRows.Rows
                            If Not IsDBNull(drRow(iColumn)) Then dTotal += Convert.ToDecimal(drRow(iColumn))
                        Next
                        Return fcnFormat(objField, dTotal)
                    ElseIf sSource.StartsWith("Count", StringComparison.OrdinalIgnoreCase) Then
                        Return dtRows.Rows.Count.ToString
                    ElseIf dr Is Nothing Then
                        Return ""
                    ElseIf sSource.StartsWith("-") AndAlso Not IsDBNull(dr(iColumn)) Then
                        Return fcnFormat(objField, -Convert.ToDecimal(dr(iColumn)))
                    End If
                    Return fcnFormat(objField, dr(iColumn))
            End Select
            Return Nothing
        End Function

        Private Shared Function fcnFormat(ByVal objField As FieldObject, ByVal oValue As Object) As String
            If oValue Is Nothing OrElse IsDBNull(oValue) Then Return ""
            If TypeOf oValue Is Date Then
                With objField.FieldFormat.DateFormat
                    Dim sDay As String = If(.DayFormat = DayFormat.LeadingZeroNumericDay, "dd", "d")
                    Dim sYear As String = If(.YearFormat = YearFormat.ShortYear, "yy", "yyyy")
                    Select Case .MonthFormat
                        Case MonthFormat.ShortMonth
                            Return CDate(oValue).ToString(sDay & "-MMM-" & sYear, CultureInfo.CurrentCulture)
                        Case MonthFormat.LeadingZeroNumericMonth
                            Return CDate(oValue).ToString(fcnDateOrder(sDay, "MM", sYear), CultureInfo.CurrentCulture)
                        Case Else
                            Return CDate(oValue).ToString(fcnDateOrder(sDay, "M", sYear), CultureInfo.CurrentCulture)
                    End Select
                End With
            End If
            If TypeOf oValue Is Decimal Or TypeOf oValue Is Double Or TypeOf oValue Is Single Then
                Return Convert.ToDecimal(oValue).ToString("N" & objField.FieldFormat.NumericFormat.DecimalPlaces, CultureInfo.CurrentCulture)
            End If
            Return oValue.ToString
        End Function

        ''' <summary>Day, month and year in the order and with the separators of the culture's short date.</summary>
        Private Shared Function fcnDateOrder(ByVal sDay As String, ByVal sMonth As String, ByVal sYear As String) As String
            Dim sPattern As String = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            Return Regex.Replace(Regex.Replace(Regex.Replace(sPattern, "d+", sDay), "M+", sMonth), "y+", sYear)
        End Function

#End Region

#Region "Output"

        ''' <summary>
        ''' Prints through PrintDocument when a printer is installed; otherwise writes the page to
        ''' a text file in the temp folder and returns its name.
        ''' </summary>
        Friend Function Print(ByVal nCopies As Integer) As String
            Dim iPrinters As Integer
            Try
                iPrinters = PrinterSettings.InstalledPrinters.Count
            Catch ex As Exception
                iPrinters = 0
            End Try

            ' With no printer installed, this writes a text file and returns its name. Crystal
            ' Reports' PrintToPrinter returns nothing and never writes a file.
            If iPrinters = 0 Then
                Dim sFile As String = Path.Combine(Path.GetTempPath(), rptReport.ReportName & "-" & Now.ToString("yyyyMMdd-HHmmss-fff") & ".txt")
                File.WriteAllText(sFile, Text)
                Return sFile
            End If

            Using docPrint As New PrintDocument
                With rptReport.PrintOptions
                    If .PrinterName <> "" Then docPrint.PrinterSettings.PrinterName = .PrinterName
                    docPrint.DefaultPageSettings.Landscape = (.PaperOrientation = PaperOrientation.Landscape)
                End With
                docPrint.PrinterSettings.Copies = CShort(Math.Max(1, nCopies))
                Dim iNext As Integer = 0
                AddHandler docPrint.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Using fnt As New Font("Courier New", 9)
                            Dim y As Single = e.MarginBounds.Top
                            Do While iNext < lstLine.Count And y + fnt.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                                e.Graphics.DrawString(lstLine(iNext), fnt, Brushes.Black, e.MarginBounds.Left, y)
                                y += fnt.GetHeight(e.Graphics)
                                iNext += 1
                            Loop
                        End Using
                        e.HasMorePages = iNext < lstLine.Count
                    End Sub
                docPrint.Print()
            End Using
            Return ""
        End Function

        ''' <summary>Writes the page as a PDF file in Courier 9 point, A4, as many pages as it takes.</summary>
        Friend Sub WritePdf(ByVal sFileName As String)
            ' The PDF holds only the text lines in 9-point Courier. Fonts, exact positions, boxes
            ' and pictures are lost, unlike a Crystal Reports PDF export of the same report.
            Dim bLandscape As Boolean = rptReport.PrintOptions.PaperOrientation = PaperOrientation.Landscape
            Dim iWidth As Integer = If(bLandscape, 842, 595)
            Dim iHeight As Integer = If(bLandscape, 595, 842)
            Dim iPerPage As Integer = (iHeight - 72) \ 11
            Dim lstPage As New List(Of String)
            For iStart As Integer = 0 To Math.Max(0, lstLine.Count - 1) Step iPerPage
                Dim sb As New StringBuilder("BT /F1 9 Tf 11 TL 36 " & (iHeight - 36) & " Td")
                For i As Integer = iStart To Math.Min(lstLine.Count, iStart + iPerPage) - 1
                    sb.Append(" (" & fcnPdfText(lstLine(i)) & ") Tj T*")
                Next
                lstPage.Add(sb.Append(" ET").ToString)
            Next

            ' Objects: 1 catalog, 2 page tree, 3 font, then a page and its contents for each page.
            Dim lstObject As New List(Of String)
            Dim sKids As New StringBuilder
            For p As Integer = 0 To lstPage.Count - 1
                sKids.Append((4 + 2 * p) & " 0 R ")
            Next
            lstObject.Add("<< /Type /Catalog /Pages 2 0 R >>")
            lstObject.Add("<< /Type /Pages /Kids [" & sKids.ToString & "] /Count " & lstPage.Count & " >>")
            lstObject.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier >>")
            For p As Integer = 0 To lstPage.Count - 1
                lstObject.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & iWidth & " " & iHeight & "] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * p) & " 0 R >>")
                lstObject.Add("<< /Length " & lstPage(p).Length & " >>" & vbLf & "stream" & vbLf & lstPage(p) & vbLf & "endstream")
            Next

            Dim sbFile As New StringBuilder("%PDF-1.4" & vbLf)
            Dim lstOffset As New List(Of Integer)
            For i As Integer = 0 To lstObject.Count - 1
                lstOffset.Add(sbFile.Length)
                sbFile.Append((i + 1) & " 0 obj" & vbLf & lstObject(i) & vbLf & "endobj" & vbLf)
            Next
            Dim iXref As Integer = sbFile.Length
            sbFile.Append("xref" & vbLf & "0 " & (lstObject.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each iOffset As Integer In lstOffset
                sbFile.Append(iOffset.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            sbFile.Append("trailer" & vbLf & "<< /Size " & (lstObject.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & iXref & vbLf & "%%EOF" & vbLf)
            File.WriteAllText(sFileName, sbFile.ToString, Encoding.ASCII)
        End Sub

        ''' <summary>Escapes a line for a PDF string; characters outside ASCII print as "?".</summary>
        Private Shared Function fcnPdfText(ByVal sLine As String) As String
            Dim sb As New StringBuilder
            For Each c As Char In sLine
                If c = "("c Or c = ")"c Or c = "\"c Then
                    sb.Append("\"c).Append(c)
                ElseIf AscW(c) < 32 Or AscW(c) > 126 Then
                    sb.Append("?"c)
                Else
                    sb.Append(c)
                End If
            Next
            Return sb.ToString
        End Function

#End Region

    End Class

End Namespace
