Imports CrystalDecisions.CrystalReports.Engine
Imports RalleTro

Namespace RalleTro

    ''' <summary>RalleTro's input controls and report viewer, as the forms use them.</summary>
    Public Class RalleTroTests

        <Fact>
        Public Sub NumberBox_FlagsNonNumericOutOfRangeAndDisallowedZero()
            Using nbx As New NumberBox
                nbx.NumberMax = 100
                nbx.AllowZero = False

                ' With NumberMax at 100 and AllowZero off, "12.5" is below the limit, is not zero
                ' and parses, so a decimal point alone raises no flag.
                nbx.Text = "12.5"
                Assert.True(nbx.NotError)

                ' The minus sign in the middle keeps "1-2" from parsing, and the test expects
                ' NotNumber to make IsError true as well.
                nbx.Text = "1-2"
                Assert.True(nbx.NotNumber)
                Assert.True(nbx.IsError)

                ' One above NumberMax is already an overflow, so the limit itself is the largest
                ' accepted value.
                nbx.Text = "101"
                Assert.True(nbx.IsOverflow)
                Assert.True(nbx.IsError)

                ' "0" parses and is in range, so the error here comes only from AllowZero being
                ' False.
                nbx.Text = "0"
                Assert.True(nbx.IsZero)
                Assert.True(nbx.IsError)
            End Using
        End Sub

        <Fact>
        Public Sub NumberBox_DigitRechecksSameTextAgainstNewLimits()
            Using nbx As New NumberBox
                nbx.Digit = "50"
                Assert.True(nbx.NotError)
                ' The same text is set again after the limit drops from 100 to 40, so the check
                ' must not be skipped just because the text is unchanged.
                nbx.NumberMax = 40
                nbx.Digit = "50"
                Assert.True(nbx.IsOverflow)
            End Using
        End Sub

        <Fact>
        Public Sub NumberUpDown_ShowsItsRightAlignedValueBesideItsSpinner()
            Using frm As New Form, nud As New NumberUpDown With {.Width = 120, .Value = 42}
                frm.Controls.Add(nud)
                ' The form is shown and messages are pumped so the child controls are laid out
                ' before their bounds are read.
                frm.Show()
                Application.DoEvents()
                Dim ctlEdit As Control = nud.Controls.Cast(Of Control).First(Function(ctl) TypeOf ctl Is TextBox)
                ' The spinner is taken as the first child that is not the edit box.
                Dim ctlSpinner As Control = nud.Controls.Cast(Of Control).First(Function(ctl) ctl IsNot ctlEdit)
                Assert.Equal("42", ctlEdit.Text)
                ' If the edit box reached past the spinner's left edge, the right-aligned digits
                ' would be hidden under the buttons.
                Assert.True(ctlEdit.Right <= ctlSpinner.Left, ctlEdit.Bounds.ToString & " lies under the spinner " & ctlSpinner.Bounds.ToString)
            End Using
        End Sub

        <Fact>
        Public Sub PeriodComboBox_GivesFirstAndLastDayOfChosenPeriod()
            Using pcb As New PeriodComboBox
                pcb.LoadPeriod()
                pcb.Text = "This Month"
                ' The last day comes from DaysInMonth, so in February 2024 the range runs from 2/1
                ' to 2/29.
                Assert.Equal(New Date(Today.Year, Today.Month, 1), pcb.pyDateFrom)
                Assert.Equal(New Date(Today.Year, Today.Month, Date.DaysInMonth(Today.Year, Today.Month)), pcb.pyDateTill)

                pcb.Text = "This Quarter"
                ' The start of the current quarter is kept so the previous quarter can be checked
                ' against it.
                Dim yQuarter As Date = pcb.pyDateFrom
                Assert.InRange(Today, yQuarter, pcb.pyDateTill)

                pcb.Text = "Last Quarter"
                ' One day after the last day gives the first day of the next month, so 1 Jan to 31
                ' Mar becomes 1 Jan to 1 Apr, which DateDiff counts as 3 months.
                Assert.Equal(3, DateDiff(DateInterval.Month, pcb.pyDateFrom, pcb.pyDateTill.AddDays(1)))
                ' Last quarter must end on the day before this quarter starts, with no gap or
                ' overlap.
                Assert.Equal(yQuarter, pcb.pyDateTill.AddDays(1))
            End Using
        End Sub

        <Fact>
        Public Sub PeriodComboBox_UnknownPeriodGivesWholeRange()
            Using pcb As New PeriodComboBox
                pcb.LoadPeriod()
                ' Empty text names no period, and the test expects the widest range the control
                ' offers.
                pcb.Text = ""
                Assert.Equal(#1/1/1990#, pcb.pyDateFrom)
                Assert.Equal(#12/31/2078#, pcb.pyDateTill)
            End Using
        End Sub

        ''' <summary>A report of text and parameter fields only, so no database is read.</summary>
        Private Class TitleReport : Inherits ReportClass
            Public Sub New()
                AddSection("secHeader")
                ' The object is named nblTitle01, but the text table key below is nblTitle, and
                ' the test still expects the translated text to be shown.
                AddText("nblTitle01", "Designed title")
                ' The title reaches the page only through this parameter field, since no text
                ' object holds "Bank list".
                AddField("infTitle", "{?pfnTitle}", 0, 240)
                AddText("txtNote", "Note", 0, 480)
            End Sub
        End Class

        ''' <summary>
        ''' Returns the Text of the first TextBox child, or Nothing if there is none, which would
        ''' make the Contains checks fail.
        ''' </summary>
        Private Shared Function fcnPageText(ByVal rvw As ReportViewer) As String
            For Each ctl As Control In rvw.Controls
                If TypeOf ctl Is TextBox Then Return ctl.Text
            Next
            Return Nothing
        End Function

        <Fact>
        Public Sub ReportViewer_PassesContentAndAppliesTextAndSettingTables()
            Using rvw As New ReportViewer
                Dim htText As New Hashtable
                htText.Add("nblTitle", "Translated title")
                Dim htSetting As New Hashtable
                ' The test expects txtNote's text to be absent from the page once this setting
                ' string is applied.
                htSetting.Add("txtNote", "0|480|1440|240|Arial|9|0|Black|LeftAlign|0|False")

                rvw.ReportName = New TitleReport
                rvw.Title = "Bank list"
                rvw.ReportObjectText = htText
                rvw.ReportObjectSetting = htSetting
                ' All the properties are set before CrystalReportSetting runs, so the title and
                ' both tables are in place when it applies them.
                rvw.CrystalReportSetting()

                Dim sPage As String = fcnPageText(rvw)
                Assert.Contains("Translated title", sPage)
                Assert.Contains("Bank list", sPage)
                Assert.DoesNotContain("Note", sPage)
            End Using
        End Sub

        <Fact>
        Public Sub NumberBox_ClearedAfterZero_IsNoLongerZero()
            Using nbx As New NumberBox
                nbx.Text = "0"
                Assert.True(nbx.IsZero)
                ' Empty text is an error but not a zero, so the zero flag from the previous value
                ' must be cleared.
                nbx.Text = ""
                Assert.True(nbx.IsError)
                Assert.False(nbx.IsZero)
            End Using
        End Sub

    End Class

End Namespace
