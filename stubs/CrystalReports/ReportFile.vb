' Stand-in for Crystal Reports: reads a report definition file (what ReportDocument.Load opens in place
' of a binary .rpt file). The file is plain XML, e.g.
'   <Report>
'     <Table Name="Account" />
'     <Table Name="Company" Link="{Account.CompanyID} = {Company.CompanyID}" LeftJoin="True" />
'     <Sort Field="{Account.AccountNo}" />
'     <Section Name="secPageHeader">
'       <Text Name="nblTitle" Width="4320">Accounts</Text>
'       <Field Name="infTitle" Source="{?pfnTitle}" Top="240" />
'       <Line Name="linHeader" Top="480" Width="9360" />
'     </Section>
'     <Section Name="secDetail" Detail="True">
'       <Field Name="fieAccountNo" Source="{Account.AccountNo}" Left="0" Width="1440" />
'       <Field Name="fieCompanyName" Source="{Company.CompanyName}" />
'     </Section>
'   </Report>
' Table also takes Location (the table read, where Name is a second name for it); Text, Field, BlobField,
' Line, Box and Picture take Left, Top and Width in twips (without Left an object follows the one before
' it on its line).

Imports System.Xml

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Class ReportFile

        Friend Shared Sub Read(ByVal rptReport As ReportDocument, ByVal sFileName As String)
            Dim xml As New XmlDocument
            Try
                ' Through a stream, so a path written with backslashes opens under MONO_IOMAP.
                Using fs As FileStream = File.OpenRead(sFileName)
                    xml.Load(fs)
                End Using
            Catch ex As XmlException
                Throw New IOException("'" & sFileName & "' is not a report definition file: " & ex.Message, ex)
            End Try
            If xml.DocumentElement.Name <> "Report" Then Throw New IOException("'" & sFileName & "' is not a report definition file.")

            For Each xe As XmlElement In xml.DocumentElement.ChildNodes.OfType(Of XmlElement)()
                Select Case xe.Name
                    Case "Table"
                        rptReport.DeclareTable(xe.GetAttribute("Name"), xe.GetAttribute("Link"), xe.GetAttribute("LeftJoin") = "True", xe.GetAttribute("Location"))
                    Case "Sort"
                        rptReport.SortFields.Add(xe.GetAttribute("Field"))
                    Case "Section"
                        rptReport.DeclareSection(xe.GetAttribute("Name"), xe.GetAttribute("Detail") = "True")
                        For Each xo As XmlElement In xe.ChildNodes.OfType(Of XmlElement)()
                            sbrReadObject(rptReport, xo)
                        Next
                End Select
            Next
        End Sub

        Private Shared Sub sbrReadObject(ByVal rptReport As ReportDocument, ByVal xo As XmlElement)
            Dim sName As String = xo.GetAttribute("Name")
            Dim iLeft As Integer = If(xo.HasAttribute("Left"), CInt(xo.GetAttribute("Left")), -1)
            Dim iTop As Integer = If(xo.HasAttribute("Top"), CInt(xo.GetAttribute("Top")), 0)
            Dim iWidth As Integer = If(xo.HasAttribute("Width"), CInt(xo.GetAttribute("Width")), 0)
            Select Case xo.Name
                Case "Text"
                    rptReport.DeclareObject(New TextObject(sName, xo.InnerText), iLeft, iTop, iWidth)
                Case "Field"
                    rptReport.DeclareObject(New FieldObject(sName, xo.GetAttribute("Source")), iLeft, iTop, iWidth)
                Case "BlobField"
                    rptReport.DeclareObject(New BlobFieldObject(sName), iLeft, iTop, iWidth)
                Case "Line"
                    rptReport.DeclareObject(New LineObject(sName), Math.Max(0, iLeft), iTop, iWidth)
                Case "Box"
                    rptReport.DeclareObject(New BoxObject(sName), Math.Max(0, iLeft), iTop, iWidth)
                Case "Picture"
                    rptReport.DeclareObject(New PictureObject(sName), Math.Max(0, iLeft), iTop, iWidth)
            End Select
        End Sub

    End Class

End Namespace
