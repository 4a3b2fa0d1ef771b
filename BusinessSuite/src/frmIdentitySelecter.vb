''' <summary>
''' A dialog for picking one quote or offer through three linked combo boxes: a company filter, then
''' a supplier or customer, then the identity number. Before the form loads, the caller sets
''' IdentityNo, along with riToCurID, ryRateAsAt, riHideIdentity and a starting riFromCurID, because
''' Load reads them to build the lists and the first exchange rate. Each user change narrows the
''' next combo and clears its selection. Picking an identity also recomputes the source currency and
''' rate. After every change sbrDataGuard decides whether OK is usable. rbSelected, riFromCurID and
''' rmExchangeRate stay readable through Friend fields after the form closes.
''' </summary>
Public Class frmIdentitySelecter
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region "Class Object"
    ''' <summary>
    ''' sbrApplyOption gives this the connection settings; it then serves the option lookup, text
    ''' translation, currency symbol and rate calls.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    Dim MDI As New mdiBusinessSuite
#End Region

#Region "Module Variable"
    ''' <summary>
    ''' Read from the "nudExchangeRateDecimal" option. It both rounds rmExchangeRate and builds
    ''' sExchangeRateFormat, so the stored and shown rates agree.
    ''' </summary>
    Dim iExchangeRateDecimal As Integer
    Dim bNotInitialize As Boolean
    Dim ctlForm As Control
    Dim ctlContainer As Control
    ''' <summary>
    ''' Becomes True only in btnOK_Click; Cancel or closing the window leaves it as it was.
    ''' </summary>
    Friend rbSelected As Boolean
    ''' <summary>
    ''' On Load this holds whatever the caller set. Afterwards it is replaced when an identity is
    ''' picked: the supplier's or customer's currency, or mdiBusinessSuite.CURRENCY_ID when no
    ''' positive identity is chosen.
    ''' </summary>
    Friend riFromCurID As Short
    Friend riToCurID As Short
    ''' <summary>
    ''' Always rounded to iExchangeRateDecimal places before it is stored.
    ''' </summary>
    Friend rmExchangeRate As Decimal
    Friend ryRateAsAt As Date
    ''' <summary>
    ''' Passed to HideByQuoteID or HideByOfferID after each reload or master change of
    ''' fcbIdentityNo.
    ''' </summary>
    Friend riHideIdentity As Integer

#End Region

#Region "Properties"
    ''' <summary>
    ''' Chooses whether the dialog works on quotes (suppliers) or offers (customers). An unset
    ''' property defaults to QuoteNo, the zero value.
    ''' </summary>
    Enum eIdentityNo
        QuoteNo
        OfferNo
    End Enum
    Dim _IdentityNo As eIdentityNo
    Dim sExchangeRateFormat As String
#End Region

#Region "Subroutine"
    ''' <summary>
    ''' The setter also gives fcbIdentityNo its connection settings and its display and value
    ''' columns, which nothing else here assigns. Set it before the form loads, since sbrApplyConfig
    ''' branches on _IdentityNo.
    ''' </summary>
    Property IdentityNo() As eIdentityNo
        Get
            Return _IdentityNo
        End Get
        Set(ByVal Value As eIdentityNo)
            _IdentityNo = Value
            With fcbIdentityNo
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD
                Select Case Value
                    Case eIdentityNo.QuoteNo
                        .DisplayMember = "QuoteNo"
                        .ValueMember = "QuoteID"
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.QuoteNo
                    Case eIdentityNo.OfferNo
                        .DisplayMember = "OfferNo"
                        .ValueMember = "OfferID"
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.OfferNo
                End Select
            End With
        End Set
    End Property
    ''' <summary>
    ''' Only when mdiBusinessSuite.DESIGN is on, the title bar shows the raw selected master and
    ''' identity values.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "MasterID: " & fcbMasterName.SelectedValue & _
             "  ID No: " & fcbIdentityNo.SelectedValue
        End If
    End Sub
    ''' <summary>
    ''' Must run first in Load, because sbrApplyConfig, the tooltips and the rate calculation rely
    ''' on clsEagle, clsMDI and the decimal setting. For example, an option value of 4 gives format
    ''' "n4", so a rate of 7.83216 is stored as 7.8322 and shown the same way.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            iExchangeRateDecimal = CType(.取選擇值("nudExchangeRateDecimal", mdiBusinessSuite.ORGANIZATION_ID), Integer)
            sExchangeRateFormat = "n" & iExchangeRateDecimal.ToString
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub
    ''' <summary>
    ''' Fills the company filter with supplier companies for quotes or customer companies for
    ''' offers, leaving out discontinued masters. It then loads the matching master list and the
    ''' non-expired identity numbers for the current organization.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbFieldWithCompany
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            Select Case _IdentityNo
                Case eIdentityNo.QuoteNo
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.QuoteSupplier
                Case eIdentityNo.OfferNo
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.OfferCustomer
                ' Reached only when _IdentityNo holds a value outside the enum.
                Case Else
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.All
            End Select
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.BooleanFalse
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
        End With

        With fcbIdentityNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            Select Case _IdentityNo
                Case eIdentityNo.QuoteNo
                    ' The master list is loaded before the identity list, so later master changes
                    ' have a populated combo to filter by.
                    sbrLoadSupplierName()
                    .DisplayField = EagleControlLibrary.FieldComboBox.eField.QuoteNo
                    .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.BooleanFalse
                    .DisplayField = EagleControlLibrary.FieldComboBox.eField.QuoteNo
                    .LoadDataSet()
                    ' The hide setting follows LoadDataSet here and in every other reload path of
                    ' fcbIdentityNo.
                    .HideByQuoteID = CInt(riHideIdentity)
                Case eIdentityNo.OfferNo
                    sbrLoadCustomerName()
                    .DisplayField = EagleControlLibrary.FieldComboBox.eField.OfferNo
                    .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.BooleanFalse
                    .DisplayField = EagleControlLibrary.FieldComboBox.eField.OfferNo
                    .LoadDataSet()
                    .HideByOfferID = CInt(riHideIdentity)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Walks every control on the form to attach translated help tooltips. Load calls it only when
    ''' mdiBusinessSuite.SHOW_TOOL_TIP is set.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
        With ctlAllControl
            ' The help text is looked up through clsMDI by form name and control name, then
            ' translated by clsEagle.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' The walk recurses only into controls whose type appears in clsMDI.ContainerType;
            ' children of other control types get no tooltip.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region

#Region "Control Area"
    Private Sub frmIdentitySelecter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            Call sbrControlSetting()
        End If
        ' Translation runs after the tooltips are set up and before the panels get their
        ' translated "From:" and "Rate:" text.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        bNotInitialize = True
        With clsEagle
            ' The first rate uses the caller-supplied riFromCurID, riToCurID and ryRateAsAt, since
            ' no identity has been picked yet.
            rmExchangeRate = Math.Round(.算日期之貨幣兌換率(riFromCurID, riToCurID, ryRateAsAt), iExchangeRateDecimal)
            pnlFromCurrency.Text = .譯句子("From: ") & .取貨幣符號(riFromCurID)
            pnlExchangeRate.Text = .譯句子("Rate: ") & Format(rmExchangeRate, sExchangeRateFormat)
        End With
        Call sbrDataGuard()
        Call sbrVariable()
        fcbMasterName.Focus()
    End Sub
    ''' <summary>
    ''' The NotSystemChange check makes only user changes cascade. The master combo goes back to its
    ''' first entry and is filtered by the chosen company. The identity list is then refiltered by
    ''' the master value and cleared with -1. The guard and title update run either way.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCompany.SelectedIndexChanged
        If fcbFieldWithCompany.NotSystemChange Then
            With fcbMasterName
                If .SelectedIndex > 0 Then
                    .SelectedIndex = 0
                End If
                .ViewByFieldID = CType(fcbFieldWithCompany.SelectedValue, Short)
                ' The master value is forced to 0 only when a real company (value above 0) is
                ' chosen.
                If CType(fcbFieldWithCompany.SelectedValue, Short) > 0 Then
                    .SelectedValue = 0
                End If
            End With
            With fcbIdentityNo
                Select Case _IdentityNo
                    Case eIdentityNo.QuoteNo
                        .ViewBySupplierID = CInt(fcbMasterName.SelectedValue)
                    Case eIdentityNo.OfferNo
                        .ViewByCustomerID = CInt(fcbMasterName.SelectedValue)
                End Select
                .SelectedValue = -1
            End With
        End If
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub
    ''' <summary>
    ''' A user change of supplier or customer refilters the identity list, reapplies the hidden
    ''' identity and clears the identity selection. A stale quote or offer from the previous master
    ''' therefore cannot stay selected.
    ''' </summary>
    Private Sub fcbMasterName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbMasterName.SelectedIndexChanged
        If fcbMasterName.NotSystemChange Then
            With fcbIdentityNo
                Select Case _IdentityNo
                    Case eIdentityNo.QuoteNo
                        .ViewBySupplierID = CInt(fcbMasterName.SelectedValue)
                        .HideByQuoteID = CInt(riHideIdentity)
                    Case eIdentityNo.OfferNo
                        .ViewByCustomerID = CInt(fcbMasterName.SelectedValue)
                        .HideByOfferID = CInt(riHideIdentity)
                End Select
                .SelectedValue = -1
            End With
        End If
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub
    Private Sub fcbIdentityNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbIdentityNo.SelectedIndexChanged
        If fcbIdentityNo.NotSystemChange Then
            With clsEagle
                ' Only a positive identity loads a record. Zero, negative or cleared values fall
                ' back to the base currency.
                If CInt(fcbIdentityNo.SelectedValue) > 0 Then

                    Select Case _IdentityNo
                        Case eIdentityNo.QuoteNo
                            ' This read must come first, because .piSupplierID is taken from
                            ' clsEagle right after it. The offer branch depends on .piCustomerID
                            ' in the same way.
                            .讀材料報價(CInt(fcbIdentityNo.SelectedValue))
                            riFromCurID = clsEagle.取供應商貨幣證(.piSupplierID)
                        Case eIdentityNo.OfferNo
                            .讀產品出價(CInt(fcbIdentityNo.SelectedValue))
                            riFromCurID = clsEagle.取客戶貨幣證(.piCustomerID)
                    End Select
                Else
                    riFromCurID = mdiBusinessSuite.CURRENCY_ID
                End If
                ' Recomputed for every user pick. With 4 decimals, a raw rate of 1.23456 becomes
                ' 1.2346 and shows as "1.2346".
                rmExchangeRate = Math.Round(.算日期之貨幣兌換率(riFromCurID, riToCurID, ryRateAsAt), iExchangeRateDecimal)
                pnlFromCurrency.Text = .譯句子("From: ") & .取貨幣符號(riFromCurID)
                pnlExchangeRate.Text = .譯句子("Rate: ") & Format(rmExchangeRate, sExchangeRateFormat)
            End With
        End If
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub
    ''' <summary>
    ''' Unchecked lists only non-expired entries; checked passes BooleanTrue to FindByExpired. Both
    ''' branches reload the list, then reapply the master filter and the hide setting, and clear the
    ''' selection.
    ''' </summary>
    Private Sub chkCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCheckBox.CheckedChanged
        With fcbIdentityNo
            If chkCheckBox.Checked = False Then
                Select Case _IdentityNo
                    Case eIdentityNo.QuoteNo
                        .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.BooleanFalse
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.QuoteNo
                        .LoadDataSet()
                        .ViewBySupplierID = CInt(fcbMasterName.SelectedValue)
                        .HideByQuoteID = CInt(riHideIdentity)
                        .SelectedValue = -1
                    Case eIdentityNo.OfferNo
                        .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.BooleanFalse
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.OfferNo
                        .LoadDataSet()
                        .ViewByCustomerID = CInt(fcbMasterName.SelectedValue)
                        .HideByOfferID = CInt(riHideIdentity)
                        .SelectedValue = -1
                End Select
            Else
                Select Case _IdentityNo
                    Case eIdentityNo.QuoteNo
                        .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.BooleanTrue
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.QuoteNo
                        .LoadDataSet()
                        .ViewBySupplierID = CInt(fcbMasterName.SelectedValue)
                        .HideByQuoteID = CInt(riHideIdentity)
                        .SelectedValue = -1
                    Case eIdentityNo.OfferNo
                        .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.BooleanTrue
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.OfferNo
                        .LoadDataSet()
                        .ViewByCustomerID = CInt(fcbMasterName.SelectedValue)
                        .HideByOfferID = CInt(riHideIdentity)
                        .SelectedValue = -1
                End Select
            End If
        End With
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The flag is set before Close, so it is already True when the form closes.
        rbSelected = True
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Both loaders show the CompanyNameBranch column. They differ in the value column: SupplierID
    ''' here, CustomerID below. That value is what ViewBySupplierID and ViewByCustomerID receive
    ''' from fcbMasterName.SelectedValue.
    ''' </summary>
    Private Sub sbrLoadSupplierName()
        With fcbMasterName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierNameBranch
            .DisplayMember = "CompanyNameBranch"
            .ValueMember = "SupplierID"
            .LoadDataSet()
        End With
    End Sub
    Private Sub sbrLoadCustomerName()
        With fcbMasterName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerNameBranch
            .DisplayMember = "CompanyNameBranch"
            .ValueMember = "CustomerID"
            .LoadDataSet()
        End With
    End Sub
    ''' <summary>
    ''' OK is enabled exactly when the identity combo's SelectedValue passes IsNumeric. A numeric
    ''' string also passes, and a non-numeric or missing value disables the button.
    ''' </summary>
    Private Sub sbrDataGuard()
        If IsNumeric(fcbIdentityNo.SelectedValue) Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
#End Region

End Class
