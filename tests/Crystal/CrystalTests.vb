Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports RalleTro

Namespace Crystal

    ''' <summary>Reports shown by RalleTro.ReportViewer over rows read from the SQL Server stand-in.</summary>
    Public Class CrystalTests

        ''' <summary>Organizations with their currency, as a typed report class declares them.</summary>
        Private Class OrganizationReport : Inherits ReportClass
            ''' <summary>
            ''' The report is declared in code: Organization joined to Currency, sorted by
            ''' OrganizationID, a page header printing the title, and a detail section with three
            ''' fields per row.
            ''' </summary>
            Public Sub New()
                AddTable("Organization")
                ' The test expects organization 2, whose CurrencyID 5 has no Currency row, still
                ' printed with an empty currency, so this join keeps organizations without a
                ' match.
                AddTable("Currency", "{Organization.CurrencyID} = {Currency.CurrencyID}", True)
                AddSort("{Organization.OrganizationID}")
                AddSection("secPageHeader")
                ' The title field must be the page's first line, where the test expects rvw.Title.
                AddField("infTitle", "{?pfnTitle}")
                AddSection("secDetail", True)
                AddField("fieOrganizationID", "{Organization.OrganizationID}", 0, 0, 720)
                AddField("fieOrganizationNote", "{Organization.OrganizationNote}")
                AddField("fieCurrencyName", "{Currency.CurrencyName}")
            End Sub
        End Class

        ''' <summary>
        ''' Each call opens its own connection as sa and runs the text as one batch.
        ''' </summary>
        Private Shared Sub sbrExecute(ByVal sDatabase As String, ByVal sSql As String)
            Using cn As New SqlConnection(StandIn.SaConnectionString(sDatabase))
                cn.Open()
                Using cmd As New SqlCommand(sSql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        <Fact>
        Public Sub ReportViewer_ShowsSelectedRowsAndTitleWithWindowsSignIn()
            Dim sDatabase As String = StandIn.NewDatabase("crystal")
            ' Row 1 has a currency, row 2 points at a missing currency, and row 3 is discontinued.
            sbrExecute(sDatabase, "INSERT INTO [Currency] ([CurrencyID], [CurrencyName]) VALUES (1, 'Euro')" & vbLf &
                                  "INSERT INTO [Organization] ([OrganizationID], [CurrencyID], [OrganizationNote], [DisconOrganization]) VALUES (1, 1, 'Head office', 0)" & vbLf &
                                  "INSERT INTO [Organization] ([OrganizationID], [CurrencyID], [OrganizationNote], [DisconOrganization]) VALUES (2, 5, 'Branch north', 0)" & vbLf &
                                  "INSERT INTO [Organization] ([OrganizationID], [CurrencyID], [OrganizationNote], [DisconOrganization]) VALUES (3, 1, 'Closed shop', 1)")

            Using rvw As New ReportViewer
                rvw.ServerName = StandIn.ServerName
                rvw.Database = sDatabase
                ' UserID and Password are left empty because this test checks Windows sign-in.
                rvw.UserID = ""
                rvw.Password = ""
                rvw.ReportName = New OrganizationReport
                rvw.Title = "Organization list"
                ' The selection keeps organizations 1 and 2 and drops 3, whose DisconOrganization
                ' is 1.
                rvw.SelectionFormula = "{Organization.OrganizationID} >= 0  AND {Organization.DisconOrganization}=False "
                rvw.CrystalReportSetting()

                Dim sPage As String = Nothing
                ' The page text is read from the viewer's TextBox child; if there were more than
                ' one, the last would win.
                For Each ctl As Control In rvw.Controls
                    If TypeOf ctl Is TextBox Then sPage = ctl.Text
                Next
                ' Exactly three lines are expected, title and two rows, so the page must not end
                ' with a line break.
                Dim aLine() As String = sPage.Split(New String() {vbCrLf}, StringSplitOptions.None)
                Assert.Equal("Organization list", aLine(0).Trim)
                Assert.Matches("^1\s+Head office\s+Euro$", aLine(1))
                ' Organization 2's line must end after its note, with no currency name.
                Assert.Matches("^2\s+Branch north\s*$", aLine(2))
                Assert.Equal(3, aLine.Length)
            End Using
        End Sub

    End Class

End Namespace
