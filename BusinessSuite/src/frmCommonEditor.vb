''' <summary>
''' Edits one lookup list, chosen by EditColumn, through a single data-bound combo box. The caller
''' sets EditColumn, which configures fcbComboBox and loads its data, and fills rsColumnName and
''' riIdentity before the form loads; Load then selects riIdentity. Each selection change asks
''' clsEagle whether that row is in use, and sbrDataGuard enables or disables Correct and Delete
''' from that answer. Correct renames the selected row to the combo's current text and Delete
''' removes it after an OK/Cancel prompt; on success both reload the list, reselect the previous id
''' and set rbChanged to True.
''' </summary>
Public Class frmCommonEditor
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Class Variable."

    ''' <summary>
    ''' Gets the connection settings in sbrApplyConfig; it serves the in-use checks, the rename and
    ''' delete calls, and every message text shown to the user.
    ''' </summary>
    Private clsEagle As New EagleClass
    ''' <summary>
    ''' Gets the connection settings and the help-tip data set in sbrApplyConfig, then supplies the
    ''' container types, the help text for tool tips and the whole-form call made in Load.
    ''' </summary>
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Id of the row selected in fcbComboBox, as Int16, so ids must fit in -32768..32767; when
    ''' SelectedValue is Nothing the conversion gives 0, which sbrDataGuard treats as no selection.
    ''' </summary>
    Private iIdentity As Int16
    ''' <summary>
    ''' Keeps the id chosen before a rename or delete, because LoadDataSet and the refresh can raise
    ''' SelectedIndexChanged, and that handler overwrites iIdentity with whatever is selected then.
    ''' </summary>
    Private iLastIdentity As Int16

    ''' <summary>
    ''' False until Load has run its setup, so selection changes raised while the EditColumn setter
    ''' loads the list skip the in-use queries and button updates.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' In-use flag for the selected row, set in the change handler; GenderName always sets it True,
    ''' so gender rows can never be deleted here.
    ''' </summary>
    Private bUsed As Boolean
    Private mbrOkCancel As MsgBoxResult

    ''' <summary>
    ''' Serves only as loop variables for the tool-tip scan; the recursive call overwrites
    ''' ctlContainer, but each For Each reassigns it from its own enumerator, so no code reads the
    ''' stale value.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control

#End Region

#Region " Friend Variables."

    ''' <summary>
    ''' Starts False in Load and becomes True after any successful rename or delete.
    ''' </summary>
    Friend rbChanged As Boolean
    Friend rsFormText As String
    ''' <summary>
    ''' Caption shown in lblColumnName and used in the gender message in sbrDataGuard.
    ''' </summary>
    Friend rsColumnName As String
    ''' <summary>
    ''' Id the caller passes in; Load selects it first, and sbrDataGuard never allows that same row
    ''' to be deleted.
    ''' </summary>
    Friend riIdentity As Int16

#End Region

    Private MDI As New mdiBusinessSuite

#Region " Combo box ColumnName Enumerator."

    Public Enum eColumnName
        SaluteName
        GenderName
        FieldName
        CategoryName
        CountryName
        StateName
        CityName
        DepartmentName
        TitleName
        ReportTypeName
        AccountTypeName
    End Enum

#End Region

    ''' <summary>
    ''' Must be set before the form loads: the setter is what points fcbComboBox at the database and
    ''' fills it, and Load then selects riIdentity from that data. Left unset, _EditColumn reads as
    ''' SaluteName (enum value 0) while the combo was never configured.
    ''' </summary>
    Public Property EditColumn() As eColumnName
        Get
            Return _EditColumn
        End Get
        Set(ByVal Value As eColumnName)
            _EditColumn = Value

            ' The connection values are assigned before LoadDataSet, because each case loads from
            ' the database right after choosing its display and value columns.
            With fcbComboBox
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD

                ' Each case names the field, display column and value column for one list, calls
                ' LoadDataSet, and only then sets the matching ViewBy property to -3, the same
                ' order the buttons use to refresh the list.
                Select Case Value
                    Case eColumnName.SaluteName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.SaluteName
                        .DisplayMember = "SaluteName"
                        .ValueMember = "SaluteID"
                        .LoadDataSet()
                        .ViewBySaluteID = -3
                    Case eColumnName.GenderName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.GenderName
                        .DisplayMember = "GenderName"
                        .ValueMember = "GenderID"
                        .LoadDataSet()
                        .ViewByGenderID = -3
                    Case eColumnName.FieldName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
                        .DisplayMember = "FieldName"
                        .ValueMember = "FieldID"
                        .LoadDataSet()
                        .ViewByFieldID = -3
                    Case eColumnName.CategoryName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
                        .DisplayMember = "CategoryName"
                        .ValueMember = "CategoryID"
                        .LoadDataSet()
                        .ViewByCategoryID = -3
                    Case eColumnName.CountryName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
                        .DisplayMember = "CountryName"
                        .ValueMember = "CountryID"
                        .LoadDataSet()
                        .ViewByCountryID = -3
                    Case eColumnName.StateName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.StateName
                        .DisplayMember = "StateName"
                        .ValueMember = "StateID"
                        .LoadDataSet()
                        .ViewByStateID = -3
                    Case eColumnName.CityName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.CityName
                        .DisplayMember = "CityName"
                        .ValueMember = "CityID"
                        .LoadDataSet()
                        .ViewByCityID = -3
                    Case eColumnName.DepartmentName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.DepartmentName
                        .DisplayMember = "DepartmentName"
                        .ValueMember = "DepartmentID"
                        .LoadDataSet()
                        .ViewByDepartmentID = -3
                    Case eColumnName.TitleName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.TitleName
                        .DisplayMember = "TitleName"
                        .ValueMember = "TitleID"
                        .LoadDataSet()
                        .ViewByTitleID = -3
                    Case eColumnName.ReportTypeName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.ReportTypeName
                        .DisplayMember = "ReportTypeName"
                        .ValueMember = "ReportTypeID"
                        .LoadDataSet()
                        .ViewByReportTypeID = -3
                    Case eColumnName.AccountTypeName
                        .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountTypeName
                        .DisplayMember = "AccountTypeName"
                        .ValueMember = "AccountTypeID"
                        .LoadDataSet()
                        .ViewByAccountTypeID = -3
                End Select
            End With
        End Set
    End Property
    Private _EditColumn As eColumnName

#Region " MDI Process."

    ''' <summary>
    ''' Runs only when mdiBusinessSuite.DESIGN is True; it writes the selected id and riIdentity
    ''' into the form title.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then Text = " MeID " & iIdentity & " CaID " & riIdentity & " Used: "
    End Sub

    ''' <summary>
    ''' Copies the shared connection settings from mdiBusinessSuite into both helpers. Load calls it
    ''' first, so every later clsEagle and clsMDI call uses these values.
    ''' </summary>
    Private Sub sbrApplyConfig()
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

    ''' <summary>
    ''' Starts the tool-tip scan at each top-level control of the form.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets the tool tip of ctlAllControl to help text looked up by form name and control name,
    ''' passed through clsEagle. It recurses only into controls whose exact runtime type appears in
    ''' clsMDI.ContainerType, since Array.IndexOf compares Type objects by equality, so a subclass
    ''' of a listed type is not scanned further.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Inside this With block the bare Name is the form's Name and .Name is the control's,
            ' so the lookup key pairs this form with each control.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, (ctlAllControl.GetType)) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " Form Process."

    ''' <summary>
    ''' Order matters here: the configuration must come before the scan and clsMDI calls, and
    ''' bNotInitialize is raised before the selection is set, so any SelectedIndexChanged raised by
    ''' those assignments runs the full in-use check.
    ''' </summary>
    Private Sub frmCommonEditorLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        bNotInitialize = True

        lblColumnName.Text = rsColumnName

        rbChanged = False

        ' The combo is set to -1 and then to riIdentity. iIdentity is read back from SelectedValue
        ' rather than copied from riIdentity, so it matches what the combo actually selected.
        fcbComboBox.SelectedValue = -1
        fcbComboBox.SelectedValue = riIdentity
        iIdentity = fcbComboBox.SelectedValue
        ' Sets the initial button states from the selected id and the current bUsed value.
        sbrDataGuard()
        sbrVariable()

        fcbComboBox.Focus()
    End Sub

    ''' <summary>
    ''' Ignored until Load sets bNotInitialize. After that, each change records the new id, asks
    ''' clsEagle whether that row is referenced elsewhere, and refreshes the buttons and the in-use
    ''' message.
    ''' </summary>
    Private Sub fcbComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbComboBox.SelectedIndexChanged
        If bNotInitialize Then

            iIdentity = fcbComboBox.SelectedValue

            Select Case EditColumn
                Case eColumnName.SaluteName
                    bUsed = clsEagle.查尊稱已使用(iIdentity)
                Case eColumnName.GenderName
                    bUsed = True
                Case eColumnName.FieldName
                    bUsed = clsEagle.查領域已使用(iIdentity)
                Case eColumnName.CategoryName
                    bUsed = clsEagle.查種類已使用(iIdentity)
                Case eColumnName.CountryName
                    bUsed = clsEagle.查國家已使用(iIdentity)
                Case eColumnName.StateName
                    bUsed = clsEagle.查州已使用(iIdentity)
                Case eColumnName.CityName
                    bUsed = clsEagle.查城市已使用(iIdentity)
                Case eColumnName.DepartmentName
                    bUsed = clsEagle.查部門已使用(iIdentity)
                Case eColumnName.TitleName
                    bUsed = clsEagle.查頭銜已使用(iIdentity)
                Case eColumnName.ReportTypeName
                    bUsed = clsEagle.查報告類別已使用(iIdentity)
                Case eColumnName.AccountTypeName
                    bUsed = clsEagle.查戶口類別已使用(iIdentity)
            End Select
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Saves the combo's current text as the new name of row iIdentity. On success the list is
    ''' reloaded, refreshed and reselected by the saved id, so the edited row stays selected even
    ''' though the reload moves the selection.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        iLastIdentity = iIdentity

        Select Case _EditColumn
            Case eColumnName.SaluteName
                clsEagle.改尊稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewBySaluteID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.GenderName
                ' The gender call takes a Byte, so the id must lie in 0..255 or the conversion
                ' throws.
                clsEagle.改姓別(CType(iIdentity, Byte), fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByGenderID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.FieldName
                clsEagle.改領域名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByFieldID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.CategoryName
                clsEagle.改種類名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByCategoryID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.CountryName
                clsEagle.改國家名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByCountryID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.StateName
                clsEagle.改州名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByStateID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.CityName
                clsEagle.改城市名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByCityID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.DepartmentName
                clsEagle.改部門名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByDepartmentID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.TitleName
                clsEagle.改頭銜名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByTitleID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.ReportTypeName
                clsEagle.改報告類別名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByReportTypeID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
            Case eColumnName.AccountTypeName
                clsEagle.改戶口類別名稱(iIdentity, fcbComboBox.Text, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    fcbComboBox.LoadDataSet()
                    fcbComboBox.ViewByAccountTypeID = -3 'Refresh Dataview.
                    fcbComboBox.SelectedValue = iLastIdentity
                End If
        End Select

        ' pbSuccess is read after the Select, so it reflects the call made in whichever case just
        ' ran.
        If clsEagle.pbSuccess Then rbChanged = True

        sbrVariable()
        fcbComboBox.Focus()
    End Sub

    ''' <summary>
    ''' Nothing is deleted unless the user presses OK; the prompt quotes the current combo text, and
    ''' the title joins the delete caption with lblColumnName.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        mbrOkCancel = MsgBox("'" & fcbComboBox.Text & clsEagle.譯句子("' will be Deleted permanently!"), _
                       MsgBoxStyle.OKCancel, _
                       clsEagle.譯句子("Delete ") & lblColumnName.Text)
        If mbrOkCancel = MsgBoxResult.Ok Then

            ' Same reload-and-reselect order as in btnCorrect_Click, with the id saved before the
            ' list changes.
            iLastIdentity = iIdentity

            Select Case _EditColumn
                Case eColumnName.SaluteName
                    clsEagle.刪尊稱(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewBySaluteID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.GenderName
                Case eColumnName.FieldName
                    clsEagle.刪領域(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByFieldID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.CategoryName
                    clsEagle.刪種類(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByCategoryID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.CountryName
                    clsEagle.刪國家名稱(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByCountryID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.StateName
                    clsEagle.刪州名稱(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByStateID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.CityName
                    clsEagle.刪城市名稱(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByCityID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.DepartmentName
                    clsEagle.刪部門(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByDepartmentID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.TitleName
                    clsEagle.刪頭銜(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByTitleID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.AccountTypeName
                    clsEagle.刪戶口類別(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByAccountTypeID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
                Case eColumnName.ReportTypeName
                    clsEagle.刪報告類別(iIdentity, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        fcbComboBox.LoadDataSet()
                        fcbComboBox.ViewByReportTypeID = -3 'Refresh Dataview.
                        fcbComboBox.SelectedValue = iLastIdentity
                    End If
            End Select

            If clsEagle.pbSuccess Then rbChanged = True

            sbrVariable()
            fcbComboBox.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Utility."

    ''' <summary>
    ''' Correct needs any selected row (id not 0). Delete also needs the row to differ from
    ''' riIdentity and not be in use. Example: with riIdentity = 5, selecting 5 disables Delete even
    ''' when bUsed is False; selecting 7 with bUsed False enables both buttons.
    ''' </summary>
    Private Sub sbrDataGuard()
        If iIdentity = 0 Then
            btnCorrect.Enabled = False
        Else
            btnCorrect.Enabled = True
        End If

        If (iIdentity = 0 Or iIdentity = riIdentity Or bUsed) Then
            btnDelete.Enabled = False
        Else
            btnDelete.Enabled = True
        End If

        ' The in-use message appears only for a positive selected id. Gender, which is always
        ' flagged as used, gets a fixed message built from rsColumnName; the other lists quote the
        ' selected text. In every other case the message is cleared.
        If bUsed And CInt(fcbComboBox.SelectedValue) > 0 Then
            If EditColumn = eColumnName.GenderName Then
                infInUsed.Text = clsEagle.譯句子("You cannot Add or Delete ") & rsColumnName
            Else
                infInUsed.Text = "'" & fcbComboBox.Text & clsEagle.譯句子("' is used by other, Delete does not allowed.")
            End If
        Else
            infInUsed.Text = ""
        End If
    End Sub

#End Region

End Class
