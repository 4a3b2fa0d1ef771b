' Drives an employee lookup window: one grid lists employees filtered by country, name text and a
' discontinued flag, and a second grid lists the current employee's positions as at a chosen date,
' with that position's job description shown below. On load, connection settings go into the
' helper objects and both grids, tooltips and labels are applied, then the employee grid loads and
' the position grid follows its current row. Grid, filter and button events all funnel into a few
' shared reload routines. Three Boolean flags coordinate them: one blocks handlers until loading
' ends, one stops a click from reloading twice, and one mutes filter events while Reset rewrites
' the filters.
Imports System.ComponentModel
Imports EagleControlLibrary.EagleControl
Imports EagleControlLibrary

Public Class frmEmployeeQuery
  Private clsEagle As New EagleClass
  Private clsNebula As New NebulaClassLibrary.NebulaClass
  Private clsMDI As New clsMDIClass
  ''' <summary>
  ''' Name of the checked view radio button; the size-change handler and batShowColumn_Translate map
  ''' it to a column style, and the load handler sets it to "radParticular".
  ''' </summary>
  Private sRadioButton As String
  ''' <summary>
  ''' Stays False until the load handler has finished, so cell, size and radio events raised while
  ''' controls are first filled do nothing.
  ''' </summary>
  Private bNotInitialize As Boolean
  ''' <summary>
  ''' Set when a grid's current cell changes so the MouseUp that follows the same click skips a
  ''' second reload; cleared by MouseUp and Leave.
  ''' </summary>
  Private bCellChange As Boolean
  ''' <summary>
  ''' True only while btnReset_Click runs, muting the country, checkbox and date handlers so the
  ''' reset reloads once at its end.
  ''' </summary>
  Private bReset As Boolean
  Private ctlForm As Control
  Private ctlContainer As Control
  Private sDateFormat As String
  Private MDI As New mdiBusinessSuite

#Region "Load Controls' Properties when Form Load"
  ''' <summary>
  ''' Only in design mode, puts the current employee ID in the window title so the selection can be
  ''' checked while testing.
  ''' </summary>
  Private Sub sbrVariable()
    If mdiBusinessSuite.DESIGN Then
      Me.Text = "Emp: " & grdEmployee.piEmployeeID
    End If
  End Sub

  ''' <summary>
  ''' Copies the shared connection settings into every helper and data control; it must run before
  ''' any grid or combo box loads data.
  ''' </summary>
  Private Sub sbrApplyConfig()

    With clsEagle
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .Translate = mdiBusinessSuite.TRANSLATE_DATASET
      sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)

      '-----------------------------------------------------------------------
      'POPULATING User Private on Visible
      If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("ContactLic")) >= 1 And _
              .取用戶權限_聯絡(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID) >= FormAuthority.Read _
      Then
        lnkGroupEmail.Visible = True
      Else
        lnkGroupEmail.Visible = False
      End If
    End With

    With clsMDI
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET

    End With

    dtePositionAsAt.CustomFormat = sDateFormat

    ' The country list loads here, at once, while the employee grid only receives its settings and
    ' loads later in the load handler.
    With Me.fcbCountryWithEmployee
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .DisplayField = fcbCountryWithEmployee.eField.CountryName
      .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      .DisplayField = fcbCountryWithEmployee.eField.CountryName
      .LoadDataSet()
    End With

    With Me.grdEmployee
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .ShowColumn = EmployeeGrid.eGridStyle.Particular
      .DateFormat = sDateFormat
      .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      .ShowColumn = EmployeeGrid.eGridStyle.Particular
      .CaptionText = clsEagle.譯句子("Employee: ")
    End With

    With Me.grdPosition
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .ShowColumn = PositionGrid.eGridStyle.Position
      .DateFormat = sDateFormat
      ' An ID of -1 is the "no employee" filter used before an employee is selected;
      ' batLoad_grdPositionByEmployee uses the same value.
      .FindByEMPLOYEE_ID = -1
      .FindByOldPosition = PositionGrid.eBoolean.Both
      .ShowColumn = PositionGrid.eGridStyle.Position
      .CaptionText = clsEagle.譯句子("Position: ")
    End With
  End Sub

  Private Sub sbrControlSetting()
    For Each ctlForm In Me.Controls
      sbrScanControl(ctlForm)
    Next ctlForm
  End Sub

  ''' <summary>
  ''' Sets a tooltip on the given control from the help text stored for this form and that control
  ''' name, then recurses into its children when its type is listed in clsMDI.ContainerType, so
  ''' nested controls get tooltips too.
  ''' </summary>
  Private Sub sbrScanControl(ByVal ctlAllControl As Control)
    Dim ctlControl As Control = ctlAllControl
    ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlControl.Name)))
    'The help tips found in the Database will be displayed as tooltip

    'A control will be checked as a container or not, and scan into what it contained if it is one
    If Array.IndexOf(clsMDI.ContainerType, ctlControl.GetType) >= 0 Then
      'This type of control is a container control. It may contain a lot
      'of other controls. So scan them as well
      For Each ctlContainer In ctlControl.Controls
        sbrScanControl(ctlContainer)    'Recursive call
      Next ctlContainer
    End If
  End Sub
#End Region

#Region "Form Main Function"
  ''' <summary>
  ''' Order matters: configuration first, then tooltips and labels, then data, and bNotInitialize is
  ''' set only after the grids are filled.
  ''' </summary>
  Private Sub frmMaterialEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    sbrApplyConfig()
    If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()

    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

    'Load grdEmployee
    With grdEmployee
      .FindByDisconEmployee = EmployeeGrid.eBoolean.No
      .LoadEmployee()
      .TransferToVariable()
    End With
    batLoad_grdPositionByEmployee()

    bNotInitialize = True
    sbrToText_PositionGrid()
    sRadioButton = "radParticular"
    sbrVariable()
  End Sub

  Private Sub frmMaterialEditor_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
    ' Drops this form's name from the shared list of open forms when it closes.
    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
  End Sub

  Private Sub grdEmployee_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEmployee.CurrentCellChanged
    ' NotLoadDataSet keeps this from running while the grid itself is filling.
    If grdEmployee.NotLoadDataSet And bNotInitialize Then
      bCellChange = True
      grdEmployee.TransferToVariable()
      batLoad_grdPositionByEmployee()
      sbrToText_PositionGrid()
      sbrVariable()
    End If
  End Sub

  Private Sub grdEmployee_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdEmployee.MouseUp
    ' A click that moved the current cell was already handled by CurrentCellChanged; only a click
    ' on the same cell reloads here.
    If Not bCellChange Then
      grdEmployee.TransferToVariable()
      batLoad_grdPositionByEmployee()
      sbrToText_PositionGrid()
      sbrVariable()
    End If
    bCellChange = False
  End Sub

  Private Sub grdEmployee_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEmployee.SizeChanged
    With grdEmployee
      ' Resizing reapplies the column style chosen by the radio buttons.
      If bNotInitialize Then
        Select Case sRadioButton
          Case "radParticular"
            .ShowColumn = EmployeeGrid.eGridStyle.Particular
          Case "radLocation"
            .ShowColumn = EmployeeGrid.eGridStyle.Location
          Case "radContact"
            .ShowColumn = EmployeeGrid.eGridStyle.Contact
        End Select
      End If
    End With
  End Sub

  Private Sub grdPosition_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPosition.CurrentCellChanged
    If grdPosition.NotLoadDataSet Then
      bCellChange = True
      sbrToText_PositionGrid()
      sbrVariable()
    End If
  End Sub

  Private Sub grdPosition_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPosition.MouseUp
    If Not bCellChange Then
      sbrToText_PositionGrid()
      sbrVariable()
    End If
    bCellChange = False
  End Sub

  Private Sub grdPosition_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPosition.SizeChanged
    With grdPosition
      If bNotInitialize Then
        .ShowColumn = PositionGrid.eGridStyle.Position
      End If
    End With
  End Sub

  ''' <summary>
  ''' Clears the click flag when focus leaves either grid, so a stale True cannot suppress the next
  ''' MouseUp.
  ''' </summary>
  Private Sub grdEmployee_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEmployee.Leave, grdPosition.Leave
    bCellChange = False
  End Sub

  Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryWithEmployee.SelectedIndexChanged
    ' Runs only for a numeric selection, outside list loading and outside Reset; it refilters the
    ' loaded employees rather than reloading them.
    If IsNumeric(Me.fcbCountryWithEmployee.SelectedValue) And Me.fcbCountryWithEmployee.NotLoadDataSet And Not bReset Then
      With Me.grdEmployee
        .ViewByCountryID = Me.fcbCountryWithEmployee.SelectedValue
        .ViewByFullName = Me.txtSearchFullName.Text
        .TransferToVariable()
      End With
      batLoad_grdPositionByEmployee()
      sbrDataGuard()
      sbrVariable()
    End If
  End Sub

  Private Sub chkShowDisconEmployee_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDisconEmployee.CheckedChanged
    If Not bReset Then
      batLoad_grdEmployeeByDiscon_ViewCcountryFullName()
      batLoad_grdPositionByEmployee()
      sbrDataGuard()
      sbrVariable()
    End If
  End Sub

  Private Sub radEmployeeView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radParticular.CheckedChanged, radLocation.CheckedChanged, radContact.CheckedChanged
    If bNotInitialize Then
      If DirectCast(sender, RadioButton).Checked Then
        sRadioButton = DirectCast(sender, RadioButton).Name
        batShowColumn_Translate()
      End If
    End If
  End Sub

  Private Sub dtePositionAsAt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtePositionAsAt.ValueChanged
    If Not bReset Then
      With grdPosition
        .FindByPositionAsAt = dtePositionAsAt.Value
        .LoadPosition()
      End With
      sbrToText_PositionGrid()
    End If
  End Sub

  Private Sub txtSearchMaterial_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchFullName.KeyUp
    ' Refilters on every key release, using the current country and name text, then reloads the
    ' positions for the new current employee.
    With Me.grdEmployee
      .ViewByCountryID = Me.fcbCountryWithEmployee.SelectedValue
      .ViewByFullName = Me.txtSearchFullName.Text
      .TransferToVariable()
    End With
    batLoad_grdPositionByEmployee()
    sbrDataGuard()
    sbrVariable()
  End Sub

  Private Sub lnkGroupEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGroupEmail.LinkClicked

    ' Opens the group email dialog for employees, passing the same country, trimmed name and
    ' discontinued flag shown here.
    Dim ohfrmGroupEmail As New frmGroupEmail
    With ohfrmGroupEmail
      .Icon = Icon
      .reMaster = frmGroupEmail.eMaster.Employee
      .riFieldID = 0
      .riCountryID = fcbCountryWithEmployee.SelectedValue
      .rsCompanyNameBranch = ""
      .rsFullName = txtSearchFullName.Text.Trim
      .rbDisconBnkSupCusOrg = False
      .rbDisconPerIchEmp = chkShowDisconEmployee.Checked
      .rbAllOrganization = False
      .ShowDialog()
    End With
  End Sub

#End Region

#Region "Menu Bar"
  Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnChangeLabel.Click
    Dim ohfrmChangeLabel As New frmChangeLabel
    With ohfrmChangeLabel
      .rfrmScannedForm = Me
      .ShowDialog()
      ' An empty new text means nothing changed, so nothing is reapplied.
      If .rsNewText <> "" Then
        'New_Text is not empty need to reload
        clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
        clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET

        ' When rbReverse is set, the column style is reapplied and every label on the form is
        ' reprocessed, not just the affected control.
        If .rbReverse Then
          batShowColumn_Translate()
          clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        End If
      End If

    End With
  End Sub

  Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnHelp.Click
    Dim ohfrmHelp As New frmHelp
    With ohfrmHelp
      ' Reads the help entry for this form, then fills the dialog from the title and note it
      ' leaves on clsEagle.
      clsEagle.讀幫助(Me.Name, Me.Name) '接收MEMO檔
      .txtHelpTitle.Text = clsEagle.psHelpTipTitle
      .txtHelpNote.Text = clsEagle.psHelpTipNote

      With .lstStatus.Items
      End With

      .ShowDialog()
    End With
  End Sub
#End Region

#Region "Sub Function"
  ''' <summary>
  ''' Reloads employees with or without discontinued ones per the checkbox, then reapplies the
  ''' country and name view filters and refreshes the current-employee values.
  ''' </summary>
  Private Sub batLoad_grdEmployeeByDiscon_ViewCcountryFullName()
    With Me.grdEmployee
      '---------------
      If Me.chkShowDisconEmployee.Checked Then
        .FindByDisconEmployee = EmployeeGrid.eBoolean.Yes
      Else
        .FindByDisconEmployee = EmployeeGrid.eBoolean.No
      End If

      .LoadEmployee()
      .ViewByCountryID = Me.fcbCountryWithEmployee.SelectedValue
      .ViewByFullName = Me.txtSearchFullName.Text
      .TransferToVariable()
    End With
  End Sub

  Private Sub batLoad_grdPositionByEmployee()
    With grdPosition
      ' An employee ID of 0 means no current employee; it becomes -1 so no positions are listed.
      If grdEmployee.piEmployeeID = 0 Then
        .FindByEMPLOYEE_ID = -1
      Else
        .FindByEMPLOYEE_ID = grdEmployee.piEmployeeID
      End If
      .FindByPositionAsAt = dtePositionAsAt.Value
      .LoadPosition()
    End With
  End Sub

  ''' <summary>
  ''' Reloads the employee grid with the column style picked by sRadioButton and the same filters,
  ''' then restores a current row.
  ''' </summary>
  Private Sub batShowColumn_Translate()
    With grdEmployee
      '---------------
      If Me.chkShowDisconEmployee.Checked Then
        .FindByDisconEmployee = EmployeeGrid.eBoolean.Yes
      Else
        .FindByDisconEmployee = EmployeeGrid.eBoolean.No
      End If

      Select Case sRadioButton
        Case "radParticular"
          .ShowColumn = EmployeeGrid.eGridStyle.Particular
        Case "radLocation"
          .ShowColumn = EmployeeGrid.eGridStyle.Location
        Case "radContact"
          .ShowColumn = EmployeeGrid.eGridStyle.Contact
      End Select
      '---------------
      .LoadEmployee()
      .ViewByCountryID = Me.fcbCountryWithEmployee.SelectedValue
      .ViewByFullName = Me.txtSearchFullName.Text
      ' Runs only when rows are visible and passes RowIndex with RowCount - 1 as the upper
      ' argument; with 5 rows that is 4.
      If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
      clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
    End With
  End Sub

#End Region

#Region "Button"
  Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
    ' Raised first so that setting the checkbox, country and text below does not fire their own
    ' reloads.
    bReset = True

    Me.chkShowDisconEmployee.Checked = False
    ' Setting 0 clears the country filter; the country handler would skip it anyway while bReset
    ' is True.
    Me.fcbCountryWithEmployee.SelectedValue = 0
    Me.txtSearchFullName.ResetText()
    batLoad_grdEmployeeByDiscon_ViewCcountryFullName()
    batLoad_grdPositionByEmployee()
    sbrDataGuard()
    sbrVariable()

    bReset = False
  End Sub

  Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()
  End Sub

#End Region

#Region " Subroutine to Load Data from Object to data Control "
  Private Sub sbrToText_PositionGrid()
    With grdPosition
      ' Reads the current position row into the grid's variables before the job description is
      ' copied from them.
      .TransferToVariable()
      ' The caption shows only the date part of the picker value.
      grdPosition.CaptionText = clsEagle.譯句子("Position as at ") & dtePositionAsAt.Value.Date
      txtJobDescription.Text = .ptJobDescription
    End With
  End Sub

  Private Sub sbrDataGuard()
    ' The group-email link is enabled only when the filtered grid shows at least one employee.
    If grdEmployee.VisibleRowCount = 0 Then
      lnkGroupEmail.Enabled = False
    Else
      lnkGroupEmail.Enabled = True
    End If
  End Sub

#End Region

End Class
