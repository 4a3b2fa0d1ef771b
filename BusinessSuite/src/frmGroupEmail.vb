' Builds a "; "-separated list of email addresses for a chosen group of banks, suppliers,
' customers, companies, employees or people, shows it in a text box, and passes it to the default
' mail handler as a mailto link. On load, global settings are copied into the two helper objects,
' tooltips and translations are applied, and the Friend r-prefixed fields set by the caller choose
' which query fills dsCompanyEmail or dsPersonEmail. The two read routines turn those data sets
' into sCompanyEmail and sPersonEmail, and the Company and Incharge checkboxes choose which of the
' two strings the box shows. bNotInitialize stays False until Load ends, so checkbox events raised
' during setup are ignored.
Imports System.Data.SqlClient
Partial Public Class frmGroupEmail
    Inherits System.Windows.Forms.Form

#Region " Dimension Varaibles "
    '// Class
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    Private MDI As New mdiBusinessSuite
    '//Data Member
    Private sCompanyEmail As String
    ''' <summary>
    ''' Holds the joined in-charge, employee or person addresses; it stays Nothing until
    ''' sbrReadDataSet_PersonEmail first runs, and VB string concatenation then treats it as empty.
    ''' </summary>
    Private sPersonEmail As String
    ''' <summary>
    ''' SQL fragment picked in Load from reCompanyGroup; each non-empty value starts with " AND ",
    ''' and only the Person query receives it.
    ''' </summary>
    Private fs濾CompanyGroup As String
    ''' <summary>
    ''' False until the end of Load; the checkbox handler and both change handlers do nothing while
    ''' it is False.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bFieldSelect As Boolean
    Private bKeyUpEvent As Boolean
    ''' <summary>
    ''' Set to True by Instruction_Changed when its guard passes; together with bItemChanged it
    ''' makes closing ask for confirmation.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' When True, Instruction_Changed and Item_Changed do not mark the form as changed.
    ''' </summary>
    Private bReset As Boolean

    Private bToTextSub As Boolean
    Private bInstructionChanged As Boolean
    Private bItemChanged As Boolean
    Private bReadInstruction As Boolean
    '// Data Set
    Private dsCompanyEmail As DataSet
    Private dsPersonEmail As DataSet
    '// Data Row
    Private rwCompanyEmail As DataRow
    Private rwPersonEmail As DataRow
    '// MessageBox Result
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    '// Control
    Private ctlForm As Control
    Private ctlContainer As Control
#End Region
#Region " Initial Varaibles "
    ''' <summary>
    ''' Passed only to the four company-side queries, not to the Employee or Person queries.
    ''' </summary>
    Friend riFieldID As Short
    Friend riCountryID As Short
    Friend rsCompanyNameBranch As String
    Friend rsFullName As String
    ''' <summary>
    ''' Passed to the bank, supplier, customer and company queries, while rbDisconPerIchEmp goes to
    ''' the employee, person and in-charge queries.
    ''' </summary>
    Friend rbDisconBnkSupCusOrg As Boolean
    Friend rbDisconPerIchEmp As Boolean
    ''' <summary>
    ''' Read only in the Company and Person branches of Load.
    ''' </summary>
    Friend rbAllOrganization As Boolean
    ''' <summary>
    ''' Chooses the query in Load and the table each read routine walks. Organization and Incharge
    ''' have no case there, so with those values nothing is loaded and the box stays empty.
    ''' </summary>
    Friend reMaster As eMaster
    ''' <summary>
    ''' Mapped in Load to fs濾CompanyGroup: All gives an empty string, Unspecified requires all four
    ''' ID columns to be NULL, and Organization tests EmployeeID &gt;= 0 rather than &gt; 0.
    ''' </summary>
    Friend reCompanyGroup As eCompanyGroup
    Friend Enum eMaster
        Bank
        Supplier
        Customer
        Organization
        Company
        Employee
        Person
        Incharge
    End Enum
    Public Enum eCompanyGroup
        All
        Unspecified
        Bank
        Supplier
        Customer
        Organization
    End Enum
#End Region
    Private Sub sbrVariable()
    End Sub
#Region " Apply Settings "

    ''' <summary>
    ''' Copies the global connection and translation settings into both helper objects. Load calls
    ''' it first because the queries and tooltip lookups that follow use these values.
    ''' </summary>
    Private Sub sbrApplyOption()
        '// Clas
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub
    Private Sub sbrApplyConfig()
    End Sub

#End Region

#Region " Control Tooltip "
    Private Sub sbrControlSetting()
        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Sets the tooltip of a control from the help text keyed by the form's Name and the control's
    ''' Name, translated through clsEagle. It then recurses into child controls only when the
    ''' control's type is listed in clsMDI.ContainerType.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region

#Region " Navigation "


    '///////////////////////////////////////////////////////////////////////
    '// Main Program
    '///////////////////////////////////////////////////////////////////////
    Private Sub frmFormTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The r-prefixed fields must be set before the form loads, because this handler reads them
        ' to pick and run the query.
        Call sbrApplyOption()
        Call sbrApplyConfig()
        ' Tooltips are applied only when the global SHOW_TOOL_TIP flag is True.
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then Call sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        Select Case reCompanyGroup
            Case eCompanyGroup.All
                fs濾CompanyGroup = ""
            Case eCompanyGroup.Unspecified
                fs濾CompanyGroup = " AND (BankID IS NULL AND SupplierID IS NULL AND CustomerID IS NULL AND EmployeeID IS NULL) "
            Case eCompanyGroup.Bank
                fs濾CompanyGroup = " AND BankID >0 "
            Case eCompanyGroup.Supplier
                fs濾CompanyGroup = " AND SupplierID >0 "
            Case eCompanyGroup.Customer
                fs濾CompanyGroup = " AND CustomerID >0 "
            Case eCompanyGroup.Organization
                fs濾CompanyGroup = " AND EmployeeID >=0 "
        End Select

        With clsEagle
            Select Case reMaster
                Case eMaster.Bank
                    dsCompanyEmail = .選銀行電郵(riFieldID, riCountryID, mdiBusinessSuite.ORGANIZATION_ID, rsCompanyNameBranch, rbDisconBnkSupCusOrg, .ePOP.ALL)
                    Call sbrReadDataSet_CompanyEmail()
                Case eMaster.Supplier
                    dsCompanyEmail = .選供應商電郵(riFieldID, riCountryID, mdiBusinessSuite.ORGANIZATION_ID, rsCompanyNameBranch, rbDisconBnkSupCusOrg, .ePOP.ALL)
                    Call sbrReadDataSet_CompanyEmail()
                Case eMaster.Customer
                    dsCompanyEmail = .選客戶電郵(riFieldID, riCountryID, mdiBusinessSuite.ORGANIZATION_ID, rsCompanyNameBranch, rbDisconBnkSupCusOrg, .ePOP.ALL)
                    Call sbrReadDataSet_CompanyEmail()
                Case eMaster.Company
                    If rbAllOrganization Then
                        ' rbAllOrganization swaps mdiBusinessSuite.ORGANIZATION_ID for -1, here and in
                        ' the Person branch. Every other call passes the current organization.
                        dsCompanyEmail = .選公司電郵(riFieldID, riCountryID, -1, rsCompanyNameBranch, rbDisconBnkSupCusOrg, .ePOP.ALL)
                    Else
                        dsCompanyEmail = .選公司電郵(riFieldID, riCountryID, mdiBusinessSuite.ORGANIZATION_ID, rsCompanyNameBranch, rbDisconBnkSupCusOrg, .ePOP.ALL)
                    End If
                    Call sbrReadDataSet_CompanyEmail()
                Case eMaster.Employee
                    ' Ticking the hidden checkbox here raises CheckedChanged, but bNotInitialize
                    ' is still False, so the handler does nothing and the person read happens once
                    ' below.
                    chkInchargePerson.Checked = True
                    chkInchargePerson.Visible = False
                    dsPersonEmail = .選員工電郵(riCountryID, mdiBusinessSuite.ORGANIZATION_ID, rsFullName, rbDisconPerIchEmp, .ePOP.ALL)
                    Call sbrReadDataSet_PersonEmail()
                Case eMaster.Person
                    chkInchargePerson.Checked = True
                    chkInchargePerson.Visible = False
                    ' A Short literal of -1 takes the place of the organization ID when
                    ' rbAllOrganization is True; this is the only query that receives the group
                    ' filter.
                    dsPersonEmail = .選人物電郵(riCountryID, If(rbAllOrganization, -1S, mdiBusinessSuite.ORGANIZATION_ID), rsFullName, rbDisconPerIchEmp, fs濾CompanyGroup, .ePOP.ALL)
                    Call sbrReadDataSet_PersonEmail()
            End Select
        End With
        ' Only one of the two strings has been read at this point, so the box starts with company
        ' addresses for the four company masters and with person addresses for Employee and
        ' Person.
        txtEmailAddress.Text = sCompanyEmail + sPersonEmail

        ' Setting the flag last keeps the checkbox and change handlers quiet during the setup
        ' above.
        bNotInitialize = True
        '// Reset and Guard
        Call sbrDataGuard()
        Call sbrVariable()

    End Sub
    ''' <summary>
    ''' Asks for confirmation only when a change flag is set; answering No sets e.Cancel, so the
    ''' form stays open and its Name stays in FORM_OPEN_ARRAYLIST. Any close that goes ahead removes
    ''' that entry.
    ''' </summary>
    Private Sub frmFormTemplate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bInstructionChanged = True Or bItemChanged = True Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit Purchase Order Lite"))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
        End If
    End Sub
#End Region

#Region " Control Events "
    ''' <summary>
    ''' Rebuilds the address box from the two checkboxes: both checked gives company plus person
    ''' addresses, only Company gives company addresses, only Incharge gives person addresses, and
    ''' neither clears the box. Person addresses are read again each time they are needed, so for
    ''' company masters this runs one in-charge query per company row.
    ''' </summary>
    Private Sub chkCompanyInchargePerson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInchargePerson.CheckedChanged, chkCompany.CheckedChanged
        If bNotInitialize Then
            If chkCompany.Checked Then
                If chkInchargePerson.Checked Then
                    Call sbrReadDataSet_PersonEmail()
                    txtEmailAddress.Text = sCompanyEmail + sPersonEmail
                Else
                    txtEmailAddress.Text = sCompanyEmail

                End If
            Else
                If chkInchargePerson.Checked Then
                    Call sbrReadDataSet_PersonEmail()
                    txtEmailAddress.Text = sPersonEmail
                Else
                    txtEmailAddress.ResetText()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a mailto URI from the box text. For example, with CC selected and the text "a@x; b@y;
    ''' ", the URI becomes "mailto:?cc=a@x; b@y; ". Process.Start opens it with the system's default
    ''' handler.
    ''' </summary>
    Private Sub lnkSendEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSendEmail.LinkClicked
        If radTo.Checked Then
            System.Diagnostics.Process.Start("mailto:" + txtEmailAddress.Text)
        ElseIf radCC.Checked Then
            System.Diagnostics.Process.Start("mailto:?cc=" + txtEmailAddress.Text)
        Else
            System.Diagnostics.Process.Start("mailto:?bcc=" + txtEmailAddress.Text)
        End If
    End Sub
#End Region

#Region " Data Changed "
    ''' <summary>
    ''' Marks the instruction part as changed only after Load has finished and while bReset,
    ''' bToTextSub and bReadInstruction are all False.
    ''' </summary>
    Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If bNotInitialize = True And bReset = False And bToTextSub = False And bReadInstruction = False Then
            bInstructionChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Same guard as Instruction_Changed except that bReadInstruction is not checked.
    ''' </summary>
    Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            bItemChanged = True
        End If
    End Sub
#End Region

#Region " Menu Control "

    ''' <summary>
    ''' Shows frmChangeLabel modally. If it returns new text, the affected controls are relabelled,
    ''' clsEagle's translation data set is set again from the global one, and with rbReverse the
    ''' whole form is translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim LabelChange As New frmChangeLabel
        With LabelChange
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Passes the form's Name as both keys to 讀幫助 and then shows the title and note that clsEagle
    ''' exposes afterwards in a modal help form.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim scanHelp As New frmHelp
        With scanHelp
            Call clsEagle.讀幫助(Name, Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items

            End With
            '// Lng Form
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " Dynamic Button "
    ''' <summary>
    ''' Closing goes through frmFormTemplate_Closing, so the unsaved-change prompt applies here as
    ''' well.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()
    End Sub
#End Region

#Region " Sub "
    ''' <summary>
    ''' Rebuilds sCompanyEmail from scratch by walking the table that matches reMaster. Blank or
    ''' whitespace-only addresses are skipped, and each kept address is followed by "; ". For
    ''' example, rows "a@x", " " and "b@y" give "a@x; b@y; ". Employee and Person have no case, so
    ''' the string stays empty for them.
    ''' </summary>
    Private Sub sbrReadDataSet_CompanyEmail()
        sCompanyEmail = ""
        Select Case reMaster
            Case eMaster.Bank
                For Each rwCompanyEmail In dsCompanyEmail.Tables("dtBankEmail").Rows
                    If CType(rwCompanyEmail("Email"), String).Trim <> "" Then
                        sCompanyEmail = sCompanyEmail + CType(rwCompanyEmail("Email"), String) + "; "
                    End If
                Next
            Case eMaster.Supplier
                For Each rwCompanyEmail In dsCompanyEmail.Tables("dtSupplierEmail").Rows
                    If CType(rwCompanyEmail("Email"), String).Trim <> "" Then
                        sCompanyEmail = sCompanyEmail + CType(rwCompanyEmail("Email"), String) + "; "
                    End If
                Next
            Case eMaster.Customer
                For Each rwCompanyEmail In dsCompanyEmail.Tables("dtCustomerEmail").Rows
                    If CType(rwCompanyEmail("Email"), String).Trim <> "" Then
                        sCompanyEmail = sCompanyEmail + CType(rwCompanyEmail("Email"), String) + "; "
                    End If
                Next
            Case eMaster.Company
                For Each rwCompanyEmail In dsCompanyEmail.Tables("dtCompanyEmail").Rows
                    If CType(rwCompanyEmail("Email"), String).Trim <> "" Then
                        sCompanyEmail = sCompanyEmail + CType(rwCompanyEmail("Email"), String) + "; "
                    End If
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds sPersonEmail from scratch. For the four company masters it runs 選負責人電郵 once for
    ''' each company row, using that row's CompanyID, and appends the in-charge addresses. This
    ''' replaces dsPersonEmail on each pass, so afterwards it holds only the last company's result.
    ''' Employee and Person reuse the data set loaded in Load.
    ''' </summary>
    Private Sub sbrReadDataSet_PersonEmail()
        sPersonEmail = ""
        With clsEagle
            Select Case reMaster
                Case eMaster.Bank
                    'Note: Read the person email instead of company (previously it is reversed)
                    'This is modified to avoid explosion of code
                    For Each rwCompanyEmail In dsCompanyEmail.Tables("dtBankEmail").Rows
                        dsPersonEmail = .選負責人電郵(CInt(rwCompanyEmail("CompanyID")), rbDisconPerIchEmp, .ePOP.ALL)
                        For Each rwPersonEmail In dsPersonEmail.Tables("dtInchargeEmail").Rows
                            If CType(rwPersonEmail("Email"), String).Trim <> "" Then
                                sPersonEmail = sPersonEmail + CType(rwPersonEmail("Email"), String) + "; "
                            End If
                        Next
                    Next
                Case eMaster.Supplier
                    'Note: Read the person email instead of company (previously it is reversed)
                    'This is modified to avoid explosion of code
                    For Each rwCompanyEmail In dsCompanyEmail.Tables("dtSupplierEmail").Rows
                        dsPersonEmail = .選負責人電郵(CInt(rwCompanyEmail("CompanyID")), rbDisconPerIchEmp, .ePOP.ALL)
                        For Each rwPersonEmail In dsPersonEmail.Tables("dtInchargeEmail").Rows
                            If CType(rwPersonEmail("Email"), String).Trim <> "" Then
                                sPersonEmail = sPersonEmail + CType(rwPersonEmail("Email"), String) + "; "
                            End If
                        Next
                    Next
                Case eMaster.Customer
                    'Note: Read the person email instead of company (previously it is reversed)
                    'This is modified to avoid explosion of code
                    For Each rwCompanyEmail In dsCompanyEmail.Tables("dtCustomerEmail").Rows
                        dsPersonEmail = .選負責人電郵(CInt(rwCompanyEmail("CompanyID")), rbDisconPerIchEmp, .ePOP.ALL)
                        For Each rwPersonEmail In dsPersonEmail.Tables("dtInchargeEmail").Rows
                            If CType(rwPersonEmail("Email"), String).Trim <> "" Then
                                sPersonEmail = sPersonEmail + CType(rwPersonEmail("Email"), String) + "; "
                            End If
                        Next
                    Next
                Case eMaster.Company
                    'Note: Read the person email instead of company (previously it is reversed)
                    'This is modified to avoid explosion of code
                    For Each rwCompanyEmail In dsCompanyEmail.Tables("dtCompanyEmail").Rows
                        dsPersonEmail = .選負責人電郵(CInt(rwCompanyEmail("CompanyID")), rbDisconPerIchEmp, .ePOP.ALL)
                        For Each rwPersonEmail In dsPersonEmail.Tables("dtInchargeEmail").Rows
                            If CType(rwPersonEmail("Email"), String).Trim <> "" Then
                                sPersonEmail = sPersonEmail + CType(rwPersonEmail("Email"), String) + "; "
                            End If
                        Next
                    Next
                ' No query runs here, so this depends on Load having already filled dsPersonEmail
                ' with the dtEmployeeEmail table.
                Case eMaster.Employee
                    For Each rwPersonEmail In dsPersonEmail.Tables("dtEmployeeEmail").Rows
                        If CType(rwPersonEmail("Email"), String).Trim <> "" Then
                            sPersonEmail = sPersonEmail + CType(rwPersonEmail("Email"), String) + "; "
                        End If
                    Next
                Case eMaster.Person
                    For Each rwPersonEmail In dsPersonEmail.Tables("dtPersonEmail").Rows
                        If CType(rwPersonEmail("Email"), String).Trim <> "" Then
                            sPersonEmail = sPersonEmail + CType(rwPersonEmail("Email"), String) + "; "
                        End If
                    Next
            End Select
        End With
    End Sub

    ''' <summary>
    ''' The body is empty, so the function returns the Boolean default, False.
    ''' </summary>
    Private Function fxInstructionDataError() As Boolean

    End Function
    Private Function fxItemDataError() As Boolean

    End Function
#End Region
#Region " Data Guard "
    ''' <summary>
    ''' Called from Load after bNotInitialize is set; its body is empty.
    ''' </summary>
    Private Sub sbrDataGuard()
    End Sub
#End Region
#Region " Grid "
#End Region
End Class
