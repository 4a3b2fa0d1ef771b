' Shared helper form that other screens call to translate control captions and grid headers from a
' translation DataSet, build help tips, and record or adjust Crystal Reports object layouts held
' as pipe-delimited strings in a Hashtable. It also derives program names from licence values and
' steps the database schema up one version at a time. Connection settings arrive through the
' write-only properties and are copied into clsEagle before database work, so they must be set
' before any report, startup or update method runs. Many fields serve as shared scratch and loop
' variables for every method, including the recursive control walks, so no method may read them
' after a nested call. Report settings use one eleven-slot string whose slot order follows the
' eObject enum.
Imports RalleTro

Partial Public Class clsMDIClass
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection settings that sbrApplyOption, 除沒用通訊 and 更新資料庫 copy into clsEagle. Until a setter
    ''' runs they are Nothing, which VB's = and &lt;&gt; treat as equal to an empty string.
    ''' </summary>
    Dim _ServerName, _Database, _UserID As String
    ''' <summary>
    ''' One data-access object serves every database, print-setting and update call in this class.
    ''' Its connection properties are reassigned from the fields above on each entry point, not kept
    ''' per call.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim _PROGRAM_DIRECTORY As String
    Dim _Password As String
    ''' <summary>
    ''' Help tip rows read by 載幫助. While this is Nothing, 載幫助 returns an empty string without
    ''' looking anything up.
    ''' </summary>
    Dim _dsHelpTip As DataSet
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    ''' <summary>
    ''' Scratch strings shared across methods. sUserText, sShortForm and sEndLine are rewritten for
    ''' every control visited during translation. sNewValue carries the setting string built in each
    ''' report branch to the 維散列表 call that stores it.
    ''' </summary>
    Dim sUserText, sShortForm, sEndLine, sMeasurement, sHelpTitle, sHelpNote, sReportVersiion, sNewValue, sLetterHead As String
    ''' <summary>
    ''' Holds the text built by 讀散列表內容. It is cleared at the start of each call.
    ''' </summary>
    Dim sKeyValue As String
    ''' <summary>
    ''' Text of the setup log. 更新資料庫 loads and extends it, and sbrUpdateFormTableFromXML appends its
    ''' own result lines.
    ''' </summary>
    Dim tSetupLog As String
    ''' <summary>
    ''' Decimal places used by 換數目報告物件小數點 once a field name is classified. These starting values
    ''' apply until the matching write-only property is set, so currency fields get 3 places and
    ''' percent fields 1 by default.
    ''' </summary>
    Dim iQuantityDecimal As Short = 0
    Dim iMaterialQuantityDecimal As Short = 0
    Dim iProductQuantityDecimal As Short = 0
    Dim iCurrencyDecimal As Short = 3
    Dim iSmallerUnitDecimal As Short = 0
    Dim iUnitPriceDecimal As Short = 2
    Dim iUnitCostDecimal As Short = 2
    Dim iPercentDecimal As Short = 1
    Dim iExchangeRateDecimal As Short = 6
    ''' <summary>
    ''' iDecimalPlace holds the decimal count of the report field being processed. Every report loop
    ''' re-reads it for each object before use, so no value carries from one object to the next.
    ''' </summary>
    Dim iSizeAdjust, iDecimalPlace As Short
    ''' <summary>
    ''' Title for the message boxes shown by 更新資料庫 at the end of an update or on failure.
    ''' </summary>
    Dim sPresentTask As String
    Dim sTEMP As String
    ''' <summary>
    ''' bUpdateSuccess is reset to False when 更新資料庫 starts and becomes True only when its Try block
    ''' completes; UpdateSuccess exposes it. bBackPage is recomputed for every report object before
    ''' it is passed on.
    ''' </summary>
    Dim bBackPage, bUpdateSuccess As Boolean
    ''' <summary>
    ''' Row, DataSet and Control fields used as loop variables. The recursive walks reuse
    ''' ctlContainerControl at every depth. This works only because each For Each keeps its own
    ''' enumerator, and no loop body reads the variable after its recursive call.
    ''' </summary>
    Dim rwUnuseCommunication, rwForm As DataRow
    Dim dsUnuseCommunication, dsForm As DataSet
    Dim ctlControl, ctlContainerControl As Control
    ''' <summary>
    ''' Exact types treated as containers: the translation, text-replacement and parameter walks
    ''' recurse into their Controls. Matching uses Array.IndexOf on GetType, so a class derived from
    ''' GroupBox is not recognised.
    ''' </summary>
    Dim typContainer() As Type = {GetType(GroupBox), GetType(TabControl), GetType(TabPage)}
    ''' <summary>
    ''' Exact types whose captions are translated with a width check. This list shares no type with
    ''' typContainer, so a control takes at most one of the two branches and caption controls are
    ''' never recursed into.
    ''' </summary>
    Dim typLabel() As Type = {GetType(CheckBox), GetType(Label), GetType(Button), GetType(RadioButton), GetType(LinkLabel)}
    ''' <summary>
    ''' Types exposed through TipType for attaching help tips. This class only hands the array out.
    ''' </summary>
    Dim typTip() As Type = {GetType(CheckBox), GetType(Button), GetType(RadioButton), GetType(TextBox), GetType(LinkLabel), GetType(DateTimePicker), GetType(ComboBox), GetType(PictureBox), GetType(AddressFormatComboBox), GetType(NumberBox), GetType(PeriodComboBox), GetType(AllYesNoComboBox), GetType(DateFormatComboBox), GetType(LicenseComboBox), GetType(UserLevelComboBox), GetType(EagleControlLibrary.DistinctComboBox), GetType(EagleControlLibrary.FieldComboBox)}
    ''' <summary>
    ''' Typed cast targets for the control and grid walks. Each one is overwritten whenever a
    ''' matching control is visited.
    ''' </summary>
    Dim radRadioButton As RadioButton
    Dim chkCheckBox As CheckBox
    Dim nmrNumericUpDown As NumericUpDown
    Dim mitRootMenu, mitSubMenu As MenuItem
    Dim grdDataGrid As DataGrid
    Dim dgsTableStyle As DataGridTableStyle
    Dim colColumnStyle As DataGridColumnStyle
    Dim dtfDateFormat As DateFormatComboBox
    Dim nudNumberUpDown As NumberUpDown
    Dim fcbFieldComboBox As EagleControlLibrary.FieldComboBox
    Dim aLetterHead() As String = {"imgLogo", "imgArtisticName", "imgAccreditor", "imgCertificationBody", "imgTradeMark", "fieOrganizationName", "fieRegistrationNo", "fieLocationContact"}
    ''' <summary>
    ''' Cast targets for Crystal Reports objects, shared by every report method, so each report loop
    ''' overwrites them.
    ''' </summary>
    Dim objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Dim objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Dim objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Dim objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Dim secSection As CrystalDecisions.CrystalReports.Engine.Section
    ''' <summary>
    ''' Grid whose caption and column headers the translation walks update; while it is Nothing the
    ''' grid step is skipped. The check runs for every control visited, so one walk can process the
    ''' same grid many times.
    ''' </summary>
    Public pgrdDataGrid As DataGrid
    ''' <summary>
    ''' Scratch strings; sKey is also the loop variable of 讀散列表內容.
    ''' </summary>
    Dim sName, sKey, sIndex, sValue As String

    ''' <summary>
    ''' An empty value falls back to the local machine name followed by a fixed instance suffix,
    ''' which gives a server string of the form MACHINE\instance.
    ''' </summary>
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = System.Windows.Forms.SystemInformation.ComputerName + "\NEBULA2K"
        End Set
    End Property

    ''' <summary>
    ''' An empty value falls back to a fixed default database name. If the property is never set,
    ''' the field stays Nothing and no default is applied here.
    ''' </summary>
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            _UserID = Value
        End Set
    End Property

    Public WriteOnly Property PROGRAM_DIRECTORY() As String
        Set(ByVal Value As String)
            _PROGRAM_DIRECTORY = Value
        End Set
    End Property

    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the DataSet that 載幫助 searches. Only its table named dtHelpTip is used.
    ''' </summary>
    Public WriteOnly Property HelpTipDataSet() As DataSet
        Set(ByVal Value As DataSet)
            _dsHelpTip = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the internal array itself, not a copy. A caller that changes an element changes what
    ''' the translation walks match.
    ''' </summary>
    Public ReadOnly Property ContainerType() As Type()
        Get
            Return typContainer
        End Get
    End Property

    Public ReadOnly Property LabelType() As Type()
        Get
            Return typLabel
        End Get
    End Property

    Public ReadOnly Property TipType() As Type()
        Get
            Return typTip
        End Get
    End Property

    ''' <summary>
    ''' Report layout kind passed to 維所有報告物件列印設定. Only Cheque2Side marks some objects as back-page;
    ''' General and LetterHead record everything as front.
    ''' </summary>
    Public Enum eReport
        General
        Cheque2Side
        LetterHead
    End Enum

    ''' <summary>
    ''' Slot names of the pipe-delimited setting string. The declaration order matches the slot
    ''' index used by 改報告物件設定內容 and 取報告物件設定內容, with Left at slot 0 and ShowObject at slot 10.
    ''' Reordering the members would shift every stored value.
    ''' </summary>
    Public Enum eObject
        Left
        Top
        Width
        Height
        FontName
        FontSize
        FontStyleCode
        FontColor
        Alignment
        DecimalPlace
        ShowObject
    End Enum

    ''' <summary>
    ''' Prepares clsEagle for a report call: copies the four connection fields, then sets its
    ''' Translate property from 選翻譯 for the organization. Both report entry points call it first
    ''' because the clsEagle calls that follow need the connection.
    ''' </summary>
    Private Sub sbrApplyOption(ByVal ORGANIZATION_ID As Short)
        ' Repeats the ServerName default for the case where the property was never assigned,
        ' because the field is then Nothing and compares equal to an empty string.
        If _ServerName = "" Then _ServerName = System.Windows.Forms.SystemInformation.ComputerName + "\NEBULA2K"
        With clsEagle
            .ServerName = _ServerName
            .Database = _Database
            .UserID = _UserID
            .Password = _Password
            ' Translate is fetched through the connection just assigned, so the four assignments
            ' above must stay before this line.
            .Translate = .選翻譯(ORGANIZATION_ID)
        End With

    End Sub

    ''' <summary>
    ''' The decimal-place properties are write-only and only 換數目報告物件小數點 reads them. A value set
    ''' after that call has no effect on tables it has already built.
    ''' </summary>
    Public WriteOnly Property QuantityDecimal() As Short
        Set(ByVal Value As Short)
            iQuantityDecimal = Value
        End Set
    End Property

    Public WriteOnly Property MaterialQuantityDecimal() As Short
        Set(ByVal Value As Short)
            iMaterialQuantityDecimal = Value
        End Set
    End Property

    Public WriteOnly Property ProductQuantityDecimal() As Short
        Set(ByVal Value As Short)
            iProductQuantityDecimal = Value
        End Set
    End Property

    Public WriteOnly Property CurrencyDecimal() As Short
        Set(ByVal Value As Short)
            iCurrencyDecimal = Value
        End Set
    End Property

    Public WriteOnly Property SmallerUnitDecimal() As Short
        Set(ByVal Value As Short)
            iSmallerUnitDecimal = Value
        End Set
    End Property

    Public WriteOnly Property UnitPriceDecimal() As Short
        Set(ByVal Value As Short)
            iUnitPriceDecimal = Value
        End Set
    End Property

    Public WriteOnly Property UnitCostDecimal() As Short
        Set(ByVal Value As Short)
            iUnitCostDecimal = Value
        End Set
    End Property

    Public WriteOnly Property PercentDecimal() As Short
        Set(ByVal Value As Short)
            iPercentDecimal = Value
        End Set
    End Property

    Public WriteOnly Property ExchangeRateDecimal() As Short
        Set(ByVal Value As Short)
            iExchangeRateDecimal = Value
        End Set
    End Property

    Public ReadOnly Property UpdateSuccess() As Boolean
        Get
            Return bUpdateSuccess
        End Get
    End Property

#Region "Public Function and Sub"

#Region "Help tip"


    ''' <summary>
    ''' Builds a tooltip from the dtHelpTip table. A row matches when its ControlName equals the
    ''' control and its FormFile equals the form or is empty, so rows with an empty FormFile give
    ''' tips for every form. All rows are scanned without stopping, so the last matching row
    ''' supplies the title and the note.
    ''' </summary>
    Public Function 載幫助(ByVal sFormFile As String, ByVal sTipControlName As String) As String

        Dim dtTable As DataTable
        Dim rwHelpTip As DataRow
        Dim sTipText, sTitle, sNote As String

        If _dsHelpTip IsNot Nothing Then

            ' The loop runs over the tables only to find the one named dtHelpTip. Each other table
            ' seen before it sets the result to empty, and Exit For stops once dtHelpTip has been
            ' handled.
            For Each dtTable In _dsHelpTip.Tables
                If dtTable.TableName = "dtHelpTip" Then
                    For Each rwHelpTip In _dsHelpTip.Tables("dtHelpTip").Rows
                        ' Or and And are evaluated in full here, so every row's FormFile and
                        ' ControlName columns are read even when an earlier test already decides
                        ' the row.
                        If (CStr(rwHelpTip("FormFile")) = sFormFile Or CStr(rwHelpTip("FormFile")) = "") And CStr(rwHelpTip("ControlName")) = sTipControlName Then
                            sTitle = rwHelpTip("HelpTitle")
                            sNote = rwHelpTip("HelpNote")
                        End If
                    Next
                    ' Title and note are joined by a line break only when both are present;
                    ' otherwise whichever exists is used alone. Title Save with an empty note
                    ' gives Save. With no match both are Nothing, and concatenating them gives an
                    ' empty string.
                    If sTitle <> "" And sNote <> "" Then
                        sTipText = sTitle + vbCrLf + sNote
                    Else
                        sTipText = sTitle + sNote
                    End If
                    Exit For
                Else
                    sTipText = ""
                End If
            Next

            ' If the DataSet has no tables the loop never runs, and sTipText is returned as
            ' Nothing.
            Return sTipText

        End If

        Return ""

    End Function

#End Region

#Region "Form"

    ''' <summary>
    ''' Translates a whole form. The caption is looked up by the form name after 除物件名重複種類碼, then
    ''' each top-level control goes through sbrTranslateByDataSet, which recurses into containers.
    ''' The caption changes only when a non-empty translation exists.
    ''' </summary>
    Public Sub 翻譯表格所有物件(ByVal frmForm As Form, ByVal dsTranslate As DataSet)
        ' When a translation exists, the lookup runs twice and scans the dtTranslate rows each
        ' time; both scans give the same result.
        If 取用戶翻譯依物件名稱(dsTranslate, clsNebula.除物件名重複種類碼(frmForm.Name)) <> "" Then frmForm.Text = 取用戶翻譯依物件名稱(dsTranslate, clsNebula.除物件名重複種類碼(frmForm.Name))

        ' ctlControl is a class field, so this loop variable is shared with the other walks in the
        ' class.
        For Each ctlControl In frmForm.Controls
            sbrTranslateByDataSet(dsTranslate, ctlControl)
        Next

    End Sub

    ''' <summary>
    ''' Translates one control and, for a container, all its descendants depth-first. Containers
    ''' take the translated text without a width check. Caption controls take it only if it fits,
    ''' otherwise their short form, otherwise they keep their current text.
    ''' </summary>
    Private Sub sbrTranslateByDataSet(ByVal dsContainerTranslate As DataSet, ByVal ctlContainer As Control)

        With ctlContainer
            If Array.IndexOf(typContainer, .GetType) >= 0 Then
                sUserText = 取用戶翻譯依物件名稱(dsContainerTranslate, clsNebula.除物件名重複種類碼(.Name))
                ' An empty or missing translation leaves the container's designed text in place.
                If sUserText <> "" Then .Text = sUserText
                For Each ctlContainerControl In .Controls
                    sbrTranslateByDataSet(dsContainerTranslate, ctlContainerControl)
                Next
            End If

            ' Names starting with inf or nbl are left untranslated. The ordinal comparison makes
            ' the prefix test case-sensitive, so a name starting with Inf is still translated.
            If Array.IndexOf(typLabel, .GetType) >= 0 AndAlso (Not .Name.StartsWith("inf", StringComparison.Ordinal) AndAlso Not .Name.StartsWith("nbl", StringComparison.Ordinal)) Then
                sUserText = 取用戶翻譯依物件名稱(dsContainerTranslate, clsNebula.除物件名重複種類碼(.Name))
                If sUserText <> "" Then
                    ' The fit test uses 取字句所需物件長度. A 40-pixel Button with a 5-character
                    ' translation needs 5*6.5+5 = 37.5, rounded to 38, so the full text is used.
                    ' With 6 characters it needs 44, so the short form is tried instead.
                    If .Width > 取字句所需物件長度(sUserText, ctlContainer) Then
                        .Text = sUserText
                    Else
                        ' The short form is looked up under the same trimmed name. If it is empty
                        ' as well, the control keeps its old text.
                        sShortForm = 取翻譯縮寫依物件名稱(dsContainerTranslate, clsNebula.除物件名重複種類碼(.Name))
                        If sShortForm <> "" Then .Text = sShortForm
                    End If
                End If
            End If
        End With

        換控制為格表(ctlContainer)

        'Change DataGrid text according to the DataSet
        If pgrdDataGrid IsNot Nothing Then
            ' The grid step runs for every control visited, after 換控制為格表 has been called for it.
            ' While pgrdDataGrid stays set, the same grid is translated again on each later
            ' control; every pass writes the same text.
            grdDataGrid = pgrdDataGrid
            ' The caption is looked up by the grid name after 除物件名重複種類碼, while the columns below
            ' are looked up by MappingName exactly as stored.
            sUserText = 取用戶翻譯依物件名稱(dsContainerTranslate, clsNebula.除物件名重複種類碼(grdDataGrid.Name))
            If sUserText <> "" Then grdDataGrid.CaptionText = sUserText
            For Each dgsTableStyle In grdDataGrid.TableStyles
                For Each colColumnStyle In dgsTableStyle.GridColumnStyles
                    With colColumnStyle
                        sUserText = 取用戶翻譯依物件名稱(dsContainerTranslate, .MappingName)
                        If sUserText <> "" Then
                            ' Right-aligned columns get a trailing | appended to the header text;
                            ' left or centred columns get nothing.
                            If .Alignment = HorizontalAlignment.Right Then
                                sEndLine = "|"
                            Else
                                sEndLine = ""
                            End If
                            ' Columns use a flat 7 pixels per character with no rounding. A
                            ' 100-pixel column takes translations of up to 14 characters (98); at
                            ' 15 characters (105) it switches to the short form if one exists.
                            If .Width > sUserText.Length * 7 Then
                                .HeaderText = sUserText + sEndLine
                            Else
                                sShortForm = 取翻譯縮寫依物件名稱(dsContainerTranslate, .MappingName)
                                If sShortForm <> "" Then .HeaderText = sShortForm + sEndLine
                            End If
                        End If
                    End With
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Pushes one edited translation to an open form. Every control whose trimmed name equals
    ''' sAffectedControl gets sNewText, or sNewShortForm when the text does not fit. bReverse forces
    ''' the full text for grid columns only.
    ''' </summary>
    Public Sub 翻譯影響的物件(ByVal frmForm As Form, ByVal sAffectedControl As String, ByVal sNewText As String, ByVal sNewShortForm As String, ByVal bReverse As Boolean)

        ' The form caption is matched against the value 取往後資料 returns for the form name and 3,
        ' which is a different key from the 除物件名重複種類碼 form used for controls. The caption is
        ' replaced without any width check.
        If sAffectedControl = clsNebula.取往後資料(frmForm.Name, 3) Then frmForm.Text = sNewText

        For Each ctlControl In frmForm.Controls
            sbrApplyNewTextInContainer(ctlControl, sAffectedControl, sNewText, sNewShortForm, bReverse)
        Next

    End Sub

    ''' <summary>
    ''' Single-name counterpart of sbrTranslateByDataSet. Containers are recursed into whether or
    ''' not they match, so a deeply nested label is still reached.
    ''' </summary>
    Private Sub sbrApplyNewTextInContainer(ByVal ctlContainer As Control, ByVal sAffectedControl As String, ByVal sNewText As String, ByVal sNewShortForm As String, ByVal bReverse As Boolean)

        With ctlContainer

            If Array.IndexOf(typContainer, .GetType) >= 0 Then
                ' A matching container takes the new text unconditionally, as in the dataset walk.
                If sAffectedControl = clsNebula.除物件名重複種類碼(.Name) Then .Text = sNewText
                For Each ctlContainerControl In ctlContainer.Controls
                    sbrApplyNewTextInContainer(ctlContainerControl, sAffectedControl, sNewText, sNewShortForm, bReverse)
                Next
            End If

            ' Unlike the dataset walk, names with the inf or nbl prefix are not excluded here, so
            ' an explicit edit can reach them.
            If Array.IndexOf(typLabel, .GetType) >= 0 AndAlso sAffectedControl = clsNebula.除物件名重複種類碼(.Name) Then
                If .Width > 取字句所需物件長度(sNewText, ctlContainer) Then     'Make essential distance
                    .Text = sNewText
                Else
                    ' When the text does not fit and no short form was given, the control keeps
                    ' its old text.
                    If sNewShortForm <> "" Then .Text = sNewShortForm
                End If
            End If

        End With

        換控制為格表(ctlContainer)

        'Change DataGrid text according to the DataSet
        If pgrdDataGrid IsNot Nothing Then
            grdDataGrid = pgrdDataGrid
            ' The grid caption is replaced without a width check whenever the grid's trimmed name
            ' matches.
            If sAffectedControl = clsNebula.除物件名重複種類碼(grdDataGrid.Name) Then grdDataGrid.CaptionText = sNewText
            For Each dgsTableStyle In grdDataGrid.TableStyles
                For Each colColumnStyle In dgsTableStyle.GridColumnStyles
                    With colColumnStyle
                        If sAffectedControl = .MappingName Then
                            If .Alignment = HorizontalAlignment.Right Then
                                sEndLine = "|"
                            Else
                                sEndLine = ""
                            End If
                            ' This width check rounds len*6.5, so 11 characters give 71.5, rounded
                            ' to 72. A 72-pixel column therefore takes the short form and a
                            ' 73-pixel one the full text. bReverse skips the check. The rule
                            ' differs from the 7-per-character rule of the dataset walk.
                            If .Width > Math.Round(sNewText.Length * 6.5) Or bReverse Then
                                .HeaderText = sNewText + sEndLine
                            Else
                                If sNewShortForm <> "" Then .HeaderText = sNewShortForm + sEndLine
                            End If
                        End If
                    End With
                Next
            Next
        End If

    End Sub

#End Region

#Region "Report"

    ''' <summary>
    ''' Records the designed layout of every field, image and text object of a loaded report through
    ''' clsEagle.維列印設定, keyed by organization, report and document IDs. For each object it passes
    ''' position, size, font, style code, alignment, decimal places, visibility and back-page flag;
    ''' FontColor is always passed empty. An exception stops the walk and is shown in a message box,
    ''' so objects after the failing one are not recorded.
    ''' </summary>
    Public Sub 維所有報告物件列印設定(ByVal _TargetReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal ORGANIZATION_ID As Short, ByVal iReportID As Short, ByVal iDocumentID As Short, ByVal eReport As eReport)

        ' Connection and translation must be in place before 譯名稱為文字 and 維列印設定 are called inside
        ' the loop.
        sbrApplyOption(ORGANIZATION_ID)

        Try
            ' Objects of other kinds, such as lines and boxes, fall through the Select and are not
            ' recorded.
            For Each objReportObject In _TargetReport.ReportDefinition.ReportObjects
                Select Case objReportObject.Kind
                    Case CrystalDecisions.Shared.ReportObjectKind.FieldObject
                        objFieldObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                        With objFieldObject
                            Try
                                ' Reading the numeric format can throw for a non-numeric field.
                                ' Such fields are recorded with 0 decimal places rather than
                                ' stopping the report.
                                iDecimalPlace = .FieldFormat.NumericFormat.DecimalPlaces
                            Catch ex As Exception
                                iDecimalPlace = 0
                            End Try
                            ' Back-page marking applies only to cheques printed on two sides: the
                            ' four named info fields go on the back and every other field on the
                            ' front.
                            Select Case eReport
                                Case eReport.General, eReport.LetterHead
                                    bBackPage = False
                                Case eReport.Cheque2Side
                                    If .Name = "infAccount" Or .Name = "infOrganization" Or .Name = "infPhone" Or .Name = "infRemark" Then
                                        bBackPage = True
                                    Else
                                        bBackPage = False
                                    End If
                            End Select
                            ' Visibility is passed as the inverse of EnableSuppress. The font
                            ' style is passed as the FontStyle enum's integer value through
                            ' GetHashCode, so Bold with Italic gives 3.
                            clsEagle.維列印設定(ORGANIZATION_ID, iReportID, iDocumentID, .Name, clsEagle.譯名稱為文字(.Name, iReportID), .Left, .Top, .Width, .Height, .Font.Name, .Font.Size, .Font.Style.GetHashCode, "", .ObjectFormat.HorizontalAlignment.ToString, iDecimalPlace, clsNebula.取報告物件種類(objFieldObject), Not .ObjectFormat.EnableSuppress, bBackPage, EagleClass.ePOP.SYSTEM)
                        End With
                    Case CrystalDecisions.Shared.ReportObjectKind.BlobFieldObject
                        objBlobFieldObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.BlobFieldObject)
                        With objBlobFieldObject
                            Select Case eReport
                                Case eReport.General, eReport.LetterHead
                                    bBackPage = False
                                Case eReport.Cheque2Side
                                    ' On a two-sided cheque only the back document image is marked
                                    ' back-page; every other image, including the front one,
                                    ' prints on the front.
                                    If .Name = "imgDocumentImageBack" Then
                                        bBackPage = True
                                    Else
                                        bBackPage = False
                                    End If
                            End Select
                            ' The front and back document image slots are always recorded as
                            ' visible, even when suppressed in the design. Other images follow
                            ' their suppress flag.
                            If .Name = "imgDocumentImageFront" Or .Name = "imgDocumentImageBack" Then
                                clsEagle.維列印設定(ORGANIZATION_ID, iReportID, iDocumentID, .Name, clsEagle.譯名稱為文字(.Name, iReportID), .Left, .Top, .Width, .Height, "", 0, 0, "", "", 0, clsNebula.取報告物件種類(objBlobFieldObject), True, bBackPage, EagleClass.ePOP.SYSTEM)
                            Else
                                clsEagle.維列印設定(ORGANIZATION_ID, iReportID, iDocumentID, .Name, clsEagle.譯名稱為文字(.Name, iReportID), .Left, .Top, .Width, .Height, "", 0, 0, "", "", 0, clsNebula.取報告物件種類(objBlobFieldObject), Not .ObjectFormat.EnableSuppress, bBackPage, EagleClass.ePOP.SYSTEM)
                            End If

                        End With
                    Case CrystalDecisions.Shared.ReportObjectKind.TextObject
                        objTextObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.TextObject)
                        With objTextObject
                            ' Text objects whose names begin with nbl are never recorded.
                            If .Name.Substring(0, 3) <> "nbl" Then
                                ' Text objects carry no decimal places and never print on the
                                ' back, so 0 and False fill those slots.
                                clsEagle.維列印設定(ORGANIZATION_ID, iReportID, iDocumentID, .Name, clsEagle.譯名稱為文字(.Name, iReportID), .Left, .Top, .Width, .Height, .Font.Name, .Font.Size, .Font.Style.GetHashCode, "", .ObjectFormat.HorizontalAlignment.ToString, 0, clsNebula.取報告物件種類(objTextObject), Not .ObjectFormat.EnableSuppress, False, EagleClass.ePOP.SYSTEM)
                            End If
                        End With
                End Select
            Next
        Catch ex As Exception
            ' The message is the only report of a failure; nothing is returned to the caller.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Restores a print-settings form to its last-used values. It picks the measurement unit from
    ''' the radmm option, lets clsEagle.解讀最後列印設定 fill htParameter for the key built from
    ''' organization, form name, document name and selection, and then walks the form's controls to
    ''' copy the matching entries into them.
    ''' </summary>
    Public Sub 用表格物件最後設定值(ByVal ORGANIZATION_ID As Short, ByVal frmForm As Form, ByVal sControlDocumentName As String, ByVal sSelection As String, ByVal htParameter As Hashtable)

        sbrApplyOption(ORGANIZATION_ID)

        ' sMeasurement is a field that sbrApplyParameter reads when it converts offsets, so it
        ' must be set here before the walk starts. Any result other than a true radmm option
        ' selects inches.
        If CType(clsEagle.取選擇值("radmm", ORGANIZATION_ID), Boolean) Then sMeasurement = "mm" Else sMeasurement = "Inch"
        ' htParameter is filled before the walk. Inside it, keys are rebuilt per control by the
        ' same 編散列表匙 call, with the control name in place of the document name.
        clsEagle.解讀最後列印設定(clsEagle.編散列表匙(ORGANIZATION_ID, frmForm.Name, sControlDocumentName, sSelection), htParameter)

        For Each ctlControl In frmForm.Controls
            sbrApplyParameter(frmForm, ORGANIZATION_ID, htParameter, ctlControl, sSelection)
        Next

    End Sub

    ''' <summary>
    ''' Copies one stored setting into one control according to its exact type, recursing into
    ''' containers. Controls of unlisted types are left unchanged, except that a control named
    ''' cbxPrinter always gets the printer name. Type tests use GetType Is, so classes derived from
    ''' these controls are skipped.
    ''' </summary>
    Private Sub sbrApplyParameter(ByVal frmContainerForm As Form, ByVal ORGANIZATION_ID As Short, ByVal htContainerParameter As Hashtable, ByVal ctlContainer As Control, ByVal sSelection As String)
        With ctlContainer
            ' Containers are only recursed into; they never take a value themselves.
            If Array.IndexOf(typContainer, .GetType) >= 0 Then
                For Each ctlContainerControl In ctlContainer.Controls
                    sbrApplyParameter(frmContainerForm, ORGANIZATION_ID, htContainerParameter, ctlContainerControl, sSelection)
                Next
            Else
                If .GetType Is GetType(RadioButton) Then
                    radRadioButton = CType(ctlContainer, RadioButton)
                    With radRadioButton
                        Select Case .Name
                            Case "radPortrait"
                                ' Orientation comes from clsEagle's pbPortrait and pbLandscape,
                                ' not from the hashtable.
                                .Checked = clsEagle.pbPortrait
                            Case "radLandscape"
                                .Checked = clsEagle.pbLandscape
                        End Select
                    End With
                End If

                If .GetType Is GetType(CheckBox) Then
                    chkCheckBox = CType(ctlContainer, CheckBox)
                    With chkCheckBox
                        sTEMP = clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)
                        ' The stored value is assigned to Checked by implicit conversion, so
                        ' either a Boolean or the string True works. A missing key leaves the box
                        ' as designed.
                        If htContainerParameter.ContainsKey(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)) Then .Checked = htContainerParameter(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection))
                    End With
                End If

                If .GetType Is GetType(TextBox) Then
                    ' Text boxes take the stored value as text when the key exists; otherwise they
                    ' keep their current text.
                    If htContainerParameter.ContainsKey(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, ctlContainer.Name, sSelection)) Then ctlContainer.Text = htContainerParameter(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, ctlContainer.Name, sSelection))
                End If

                If .GetType Is GetType(NumericUpDown) Then
                    nmrNumericUpDown = CType(ctlContainer, NumericUpDown)
                    With nmrNumericUpDown
                        If .Name = "nudLeftOffset" Then
                            ' Offsets are first converted by 變點為長度 from clsEagle's stored point
                            ' values into the chosen unit. A hashtable entry for the same control
                            ' is applied next and overrides that value.
                            .Value = clsNebula.變點為長度(clsEagle.piLeftOffset, sMeasurement)
                        End If

                        If .Name = "nudTopOffset" Then
                            .Value = clsNebula.變點為長度(clsEagle.piTopOffset, sMeasurement)
                        End If

                        ' A value outside the control's Minimum to Maximum range makes the
                        ' NumericUpDown Value setter throw, and this method does not catch it.
                        If htContainerParameter.ContainsKey(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)) Then .Value = htContainerParameter(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection))
                    End With
                End If

                ' NumberUpDown is a separate type, so it needs its own exact-type branch. The
                ' offset conversion and hashtable override follow the same order as above.
                If .GetType Is GetType(NumberUpDown) Then
                    nudNumberUpDown = CType(ctlContainer, NumberUpDown)
                    With nudNumberUpDown
                        If .Name = "nudLeftOffset" Then
                            .Value = clsNebula.變點為長度(clsEagle.piLeftOffset, sMeasurement)
                        End If

                        If .Name = "nudTopOffset" Then
                            .Value = clsNebula.變點為長度(clsEagle.piTopOffset, sMeasurement)
                        End If

                        If htContainerParameter.ContainsKey(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)) Then .Value = htContainerParameter(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection))
                    End With
                End If

                If .GetType Is GetType(DateFormatComboBox) Then
                    dtfDateFormat = CType(ctlContainer, DateFormatComboBox)
                    With dtfDateFormat
                        sName = .Name
                        sKey = clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)
                        If htContainerParameter.ContainsKey(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)) Then
                            ' The stored value is an item index, not the format text.
                            .SelectedIndex = htContainerParameter(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection))
                        End If
                    End With
                End If

                If .GetType Is GetType(EagleControlLibrary.FieldComboBox) Then
                    fcbFieldComboBox = CType(ctlContainer, EagleControlLibrary.FieldComboBox)
                    With fcbFieldComboBox
                        sName = .Name
                        sKey = clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)
                        If htContainerParameter.ContainsKey(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)) Then
                            sValue = htContainerParameter(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection))
                            ' The stored value goes through CInt before becoming SelectedValue, so
                            ' it must be numeric; a non-numeric string makes CInt throw.
                            .SelectedValue = CInt(htContainerParameter(clsEagle.編散列表匙(ORGANIZATION_ID, frmContainerForm.Name, .Name, sSelection)))
                        End If
                    End With
                End If

                ' The printer name comes from clsEagle.psPrinterName and is matched by control
                ' name, whatever the control's type.
                If ctlContainer.Name = "cbxPrinter" Then ctlContainer.Text = clsEagle.psPrinterName

            End If
        End With
    End Sub

#End Region

#Region "Start up"

    ''' <summary>
    ''' Startup cleanup: connects clsEagle with the current settings and deletes each communication
    ''' ID listed in the dtUnuseCommunication table returned by 選沒用通訊, passing ePOP.NONE to every
    ''' delete. Unlike the report methods, it applies no ServerName default and does not set
    ''' Translate.
    ''' </summary>
    Public Sub 除沒用通訊()

        With clsEagle
            .ServerName = _ServerName
            .Database = _Database
            .UserID = _UserID
            .Password = _Password

            dsUnuseCommunication = .選沒用通訊

            ' Rows are deleted one at a time, so a failure part-way leaves the earlier deletions
            ' in place.
            For Each rwUnuseCommunication In dsUnuseCommunication.Tables("dtUnuseCommunication").Rows
                .刪通訊(rwUnuseCommunication("CommunicationID"), EagleClass.ePOP.NONE)
            Next
        End With

    End Sub

#End Region

#Region "Testing"

    ''' <summary>
    ''' Diagnostic dump that shows every hashtable entry as key - value on its own line in one
    ''' message box titled sTitle; an entry Left = 120 shows as Left - 120. Hashtable enumeration is
    ''' unordered, so entries do not appear in insertion order.
    ''' </summary>
    Public Sub 讀散列表內容(ByVal htReportObjectSetting As Hashtable, ByVal sTitle As String)
        sKeyValue = ""
        For Each sKey In htReportObjectSetting.Keys
            sKeyValue = sKeyValue & sKey & " - " & CStr(htReportObjectSetting(sKey)) & vbCrLf
        Next
        MsgBox(sKeyValue, 0, sTitle)
    End Sub

#End Region

#End Region

#Region "Use other function and sub"

#Region "Controls"

    ''' <summary>
    ''' Returns the UserText of the dtTranslate row whose ControlName equals the given name. All
    ''' rows are scanned, so the last matching row wins. With no match the result stays Nothing,
    ''' which VB's = and &lt;&gt; treat as an empty string, so callers' &lt;&gt; "" checks skip it.
    ''' </summary>
    Public Function 取用戶翻譯依物件名稱(ByVal _Translate As DataSet, ByVal _ControlName As String) As String

        Dim rwTranslate As DataRow

        For Each rwTranslate In _Translate.Tables("dtTranslate").Rows
            If _ControlName = CStr(rwTranslate("ControlName")) Then 取用戶翻譯依物件名稱 = rwTranslate("UserText")
        Next

    End Function

    ''' <summary>
    ''' Same lookup returning the ShortForm column, with the same last-match and no-match behaviour.
    ''' </summary>
    Public Function 取翻譯縮寫依物件名稱(ByVal _Translate As DataSet, ByVal _ControlName As String) As String

        Dim rwTranslate As DataRow

        For Each rwTranslate In _Translate.Tables("dtTranslate").Rows
            If _ControlName = CStr(rwTranslate("ControlName")) Then 取翻譯縮寫依物件名稱 = rwTranslate("ShortForm")
        Next

    End Function

    ''' <summary>
    ''' Estimates the pixel width a caption needs: 6.5 pixels per character plus a fixed allowance
    ''' of 16 for CheckBox, 15 for RadioButton and 5 for Button. Other types, LinkLabel included,
    ''' get none. The Double result becomes a Short with banker's rounding, so a CheckBox with 3
    ''' characters gives 19.5 + 16 = 35.5, returned as 36. Empty text returns 0.
    ''' </summary>
    Public Function 取字句所需物件長度(ByVal sText As String, ByVal ctlControl As Control) As Short
        ' This local hides the class field of the same name, so each call starts at 0 and leaves
        ' shared state untouched.
        Dim iSizeAdjust As Short
        With ctlControl
            If sText = "" Or IsNothing(ctlControl) Then Return 0
            If .GetType Is GetType(Label) Then iSizeAdjust = 0
            If .GetType Is GetType(CheckBox) Then iSizeAdjust = 16
            If .GetType Is GetType(RadioButton) Then iSizeAdjust = 15
            If .GetType Is GetType(Button) Then iSizeAdjust = 5
            Return sText.Length * 6.5 + iSizeAdjust

        End With
    End Function

    ''' <summary>
    ''' Returns a control's short type name by passing its full type name and a period separator to
    ''' 取最後資料.
    ''' </summary>
    Public Function 取表格物件種類名(ByVal ctlControl As Control) As String
        If ctlControl.GetType.ToString = "" Then Return ""

        Return clsNebula.取最後資料(ctlControl.GetType.ToString, New Char() {"."c})

    End Function

#End Region

    ''' <summary>
    ''' Creates the named report through 載入報告, reads the text of its nblVersion text object, then
    ''' closes and disposes the instance. It returns an empty string when no such object exists.
    ''' </summary>
    Public Function 取報告版本(ByVal _ReportFile As String) As String

        Dim rptReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = 載入報告(_ReportFile)

        If Not rptReport Is Nothing Then
            ' sReportVersiion is a shared field, so it is cleared before each search. If several
            ' objects share the name, the last one wins.
            sReportVersiion = ""
            For Each objReportObject In rptReport.ReportDefinition.ReportObjects
                If objReportObject.Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then
                    objTextObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.TextObject)
                    With objTextObject
                        If .Name = "nblVersion" Then sReportVersiion = .Text
                    End With
                End If
            Next
            ' This method owns the report instance, so it closes and disposes it before returning;
            ' the version text has already been copied out.
            rptReport.Close()
            rptReport.Dispose()

            Return sReportVersiion

        End If

        Return ""

    End Function

#Region "Edit Hash Table"

    Public Function 換所有報告物件字型(ByVal htReportObjectSetting As Hashtable, ByVal _TargetReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal sNewFontName As String) As Hashtable

        ' A blank font name leaves the table as it is, creating one with a placeholder entry only
        ' when none was passed in, so callers get a Hashtable back on this path.
        If sNewFontName.Trim <> "" Then
            Try
                For Each objReportObject In _TargetReport.ReportDefinition.ReportObjects
                    Select Case objReportObject.Kind
                        Case CrystalDecisions.Shared.ReportObjectKind.TextObject
                            objTextObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.TextObject)
                            With objTextObject
                                If .Name <> "nblVersion" And .Name <> "nblCopyright" And .Name <> "nblMeasureCharacterWidth" Then
                                    If htReportObjectSetting.ContainsKey(.Name) Then
                                        ' The existing entry is edited through 改報告物件設定內容 with the
                                        ' trimmed font name, while new entries below use the name
                                        ' exactly as given.
                                        sNewValue = 改報告物件設定內容(htReportObjectSetting(.Name), eObject.FontName, sNewFontName.Trim)

                                    Else
                                        ' Text objects have no numeric format, so slot 9 is fixed
                                        ' at 0. Slot 7, the colour, is left empty in both
                                        ' branches.
                                        sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "|" & sNewFontName & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|0|" & Not .ObjectFormat.EnableSuppress
                                    End If
                                    clsNebula.維散列表(htReportObjectSetting, .Name, sNewValue)
                                End If
                            End With
                        Case CrystalDecisions.Shared.ReportObjectKind.FieldObject
                            objFieldObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                            With objFieldObject
                                Try
                                    ' A field whose numeric format cannot be read still gets its
                                    ' font changed, with 0 decimal places in a newly built entry.
                                    iDecimalPlace = .FieldFormat.NumericFormat.DecimalPlaces
                                Catch ex As Exception
                                    iDecimalPlace = 0
                                End Try
                                If htReportObjectSetting.ContainsKey(.Name) Then
                                    sNewValue = 改報告物件設定內容(htReportObjectSetting(.Name), eObject.FontName, sNewFontName.Trim)

                                Else
                                    sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "|" & sNewFontName & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|" & Not .ObjectFormat.EnableSuppress
                                End If
                                clsNebula.維散列表(htReportObjectSetting, .Name, sNewValue)
                            End With
                    End Select
                Next
                ' The Return sits inside the Try. When an object throws, the message is shown and
                ' the function ends with no return value, so the caller receives Nothing.
                Return htReportObjectSetting
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            ' Guarantees a non-Nothing table to callers that pass none, at the cost of an extra
            ' placeholder key.
            If htReportObjectSetting Is Nothing Then htReportObjectSetting = New Hashtable : htReportObjectSetting.Add("Dummy", "Preload to avoid error due to nothing")
            Return htReportObjectSetting
        End If

    End Function

    ''' <summary>
    ''' Applies the configured decimal counts to numeric field objects by classifying their names
    ''' through 查句子含字. Percent words come first, then currency words, then quantity words split into
    ''' material and product sides, then cost and price. A name matching none keeps the decimal
    ''' places designed into the report. Existing entries change only slot 9; new ones are built in
    ''' full from the design.
    ''' </summary>
    Public Function 換數目報告物件小數點(ByVal htReportObjectSetting As Hashtable, ByVal _TargetReport As CrystalDecisions.CrystalReports.Engine.ReportDocument) As Hashtable

        Try
            For Each objReportObject In _TargetReport.ReportDefinition.ReportObjects
                If objReportObject.Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                    objFieldObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                    With objFieldObject
                        Try
                            ' The format read shares its Try with the rest of the body, so a field
                            ' whose numeric format cannot be read is skipped entirely. The other
                            ' report methods fall back to 0 instead.
                            iDecimalPlace = .FieldFormat.NumericFormat.DecimalPlaces
                            ' Percent beats every other word, so a name matching both Percent and
                            ' Amount gets iPercentDecimal, 1 by default.
                            If clsNebula.查句子含字(.Name, "Percent") Then
                                iDecimalPlace = iPercentDecimal
                            ElseIf clsNebula.查句子含字(.Name, "DiscountSum", "Amount", "InstBalance", "InstReceived", "InstPaid", "Deposit", "TransactBalance", "Extended", "Debit", "Credit", "Fee") Then
                                iDecimalPlace = iCurrencyDecimal
                            Else
                                If clsNebula.查句子含字(.Name, "Quantity", "Balance", "Volume") Then
                                    ' Both tests run, so when a name matches both a material word
                                    ' and a product word the product count is kept. A quantity
                                    ' name matching neither list keeps its designed value.
                                    If clsNebula.查句子含字(.Name, "Material", "Purchase", "Receive", "Buy", "Return") Then iDecimalPlace = iMaterialQuantityDecimal
                                    If clsNebula.查句子含字(.Name, "Product", "Order", "Delivery", "Sale") Then iDecimalPlace = iProductQuantityDecimal
                                Else
                                    ' Cost is tested before Price, so a name matching both ends
                                    ' with iUnitPriceDecimal, 2 by default.
                                    If clsNebula.查句子含字(.Name, "Cost") Then iDecimalPlace = iUnitCostDecimal
                                    If clsNebula.查句子含字(.Name, "Price") Then iDecimalPlace = iUnitPriceDecimal
                                End If
                            End If

                            ' Only slot 9 is replaced in an existing entry, so positions and fonts
                            ' changed earlier are kept.
                            If htReportObjectSetting.ContainsKey(.Name) Then
                                sNewValue = 改報告物件設定內容(htReportObjectSetting(.Name), eObject.DecimalPlace, iDecimalPlace.ToString)

                            Else
                                sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "|" & .Font.Name & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|" & Not .ObjectFormat.EnableSuppress
                            End If
                            clsNebula.維散列表(htReportObjectSetting, .Name, sNewValue)
                        Catch ex As Exception
                        End Try
                    End With
                End If
            Next
            ' As in the font method, an exception shows its message and leaves the function
            ' without a return value.
            Return htReportObjectSetting
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Shows or hides a report section by its trimmed name. An existing entry gets slot 10 set to
    ''' True or False. Otherwise the section with that name supplies its height for a new entry with
    ''' zero position and width and an empty font, so a hidden 480-twip section gives
    ''' 0|0|0|480||0|0|||0|False.
    ''' </summary>
    Public Function 維散列表_改報告區域設定(ByVal htReportObjectSetting As Hashtable, ByVal _TargetReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal sSection As String, ByVal bShowSection As Boolean) As Hashtable

        If htReportObjectSetting.ContainsKey((sSection.Trim)) Then
            sNewValue = 改報告物件設定內容(htReportObjectSetting(sSection.Trim), eObject.ShowObject, bShowSection.ToString)
        Else
            For Each secSection In _TargetReport.ReportDefinition.Sections
                With secSection
                    If .Name = sSection.Trim Then sNewValue = "0|0|0|" & .Height & "||0|0|||0|" & bShowSection.ToString
                End With
            Next
        End If

        ' The entry is stored under the trimmed section name, the same key tested above.
        clsNebula.維散列表(htReportObjectSetting, sSection.Trim, sNewValue)

        Return htReportObjectSetting

    End Function

    ''' <summary>
    ''' Sets the visibility slot of the imgSignature image. When no entry exists yet, the image's
    ''' designed geometry is used to create one. If the report has no image named imgSignature,
    ''' nothing is stored and the table comes back unchanged.
    ''' </summary>
    Public Function 維散列表_隱藏簽名(ByVal htReportObjectSetting As Hashtable, ByVal _TargetReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal bShowSignature As Boolean) As Hashtable

        Dim robjObject As CrystalDecisions.CrystalReports.Engine.ReportObject
        Dim objSignature As CrystalDecisions.CrystalReports.Engine.BlobFieldObject

        If htReportObjectSetting.ContainsKey(("imgSignature")) Then
            sNewValue = 改報告物件設定內容(htReportObjectSetting("imgSignature"), eObject.ShowObject, bShowSignature.ToString)
        Else
            sNewValue = ""
            For Each robjObject In _TargetReport.ReportDefinition.ReportObjects
                If robjObject.Kind = CrystalDecisions.Shared.ReportObjectKind.BlobFieldObject Then
                    objSignature = CType(robjObject, CrystalDecisions.CrystalReports.Engine.BlobFieldObject)
                    With objSignature
                        ' The new entry keeps the designed position and size, leaves the font
                        ' slots empty or 0, and puts the flag in slot 10.
                        If .Name = "imgSignature" Then sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "||0|0|||0|" & bShowSignature.ToString
                    End With
                End If
            Next
        End If

        ' An empty value means no signature image was found, so the table is left alone.
        If sNewValue <> "" Then clsNebula.維散列表(htReportObjectSetting, "imgSignature", sNewValue)

        Return htReportObjectSetting

    End Function

    ''' <summary>
    ''' Prepares a letterhead without its images: the five logo and accreditation images are always
    ''' hidden, whatever the flag. The flag decides the three organization fields. When True they
    ''' get fixed positions and are shown; when False they are hidden and keep their current or
    ''' designed geometry.
    ''' </summary>
    Public Function 維散列表_隱藏報告箋頭(ByVal htReportObjectSetting As Hashtable, ByVal _TargetReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal bShowNameAddressRegNo As Boolean) As Hashtable

        Try
            For Each objReportObject In _TargetReport.ReportDefinition.ReportObjects
                Select Case objReportObject.Kind
                    Case CrystalDecisions.Shared.ReportObjectKind.BlobFieldObject
                        objBlobFieldObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.BlobFieldObject)
                        With objBlobFieldObject
                            ' Images are hidden even when bShowNameAddressRegNo is True, so the
                            ' flag never shows them.
                            If .Name = "imgLogo" Or .Name = "imgArtisticName" Or .Name = "imgAccreditor" Or .Name = "imgCertificationBody" Or .Name = "imgTradeMark" Then
                                If htReportObjectSetting.ContainsKey(.Name) Then
                                    sNewValue = 改報告物件設定內容(htReportObjectSetting(.Name), eObject.ShowObject, "False")
                                Else
                                    sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "||0|0|||0|" & "False"
                                End If
                                clsNebula.維散列表(htReportObjectSetting, .Name, sNewValue)
                            End If
                        End With

                    Case CrystalDecisions.Shared.ReportObjectKind.FieldObject
                        objFieldObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                        With objFieldObject
                            Try
                                iDecimalPlace = .FieldFormat.NumericFormat.DecimalPlaces
                            Catch ex As Exception
                                iDecimalPlace = 0
                            End Try
                            If .Name = "fieOrganizationName" Or .Name = "fieRegistrationNo" Or .Name = "fieLocationContact" Then
                                If bShowNameAddressRegNo Then
                                    Select Case .Name
                                        Case "fieOrganizationName"
                                            ' Crystal Reports positions are in twips, 1440 to the
                                            ' inch. The organization name therefore sits half an
                                            ' inch from the left at the top, a quarter inch (360
                                            ' twips) high in 12-point type, replacing any stored
                                            ' entry.
                                            sNewValue = "720|0|" & .Width & "|360|" & .Font.Name & "|12|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|True"
                                        Case "fieRegistrationNo"
                                            ' The registration number sits on the same top line,
                                            ' 4440 twips (about 3.08 inches) in, and keeps its
                                            ' designed width, height and font.
                                            sNewValue = "4440|0|" & .Width & "|" & .Height & "|" & .Font.Name & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|True"
                                        Case "fieLocationContact"
                                            ' The location and contact line starts directly below
                                            ' the name at left 720 and top 360, which matches the
                                            ' name's fixed 360-twip height.
                                            sNewValue = "720|360|" & .Width & "|" & .Height & "|" & .Font.Name & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|True"
                                    End Select
                                Else
                                    If htReportObjectSetting.ContainsKey(.Name) Then
                                        ' Hiding an existing entry changes only slot 10, so any
                                        ' position stored earlier for that field is kept.
                                        sNewValue = 改報告物件設定內容(htReportObjectSetting(.Name), eObject.ShowObject, "False")
                                    Else
                                        sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "|" & .Font.Name & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|" & "False"
                                    End If
                                End If

                                clsNebula.維散列表(htReportObjectSetting, .Name, sNewValue)
                            End If
                        End With
                End Select
            Next

            Return htReportObjectSetting

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Envelope counterpart of the letterhead method. The same five images are hidden
    ''' unconditionally, and the title, organization and address info fields are either placed in a
    ''' fixed stack or hidden.
    ''' </summary>
    Public Function 維散列表_隱藏信封箋頭(ByVal htReportObjectSetting As Hashtable, ByVal _TargetReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal bShowNameAddressRegNo As Boolean) As Hashtable
        Try
            For Each objReportObject In _TargetReport.ReportDefinition.ReportObjects
                Select Case objReportObject.Kind
                    Case CrystalDecisions.Shared.ReportObjectKind.BlobFieldObject
                        objBlobFieldObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.BlobFieldObject)
                        With objBlobFieldObject
                            If .Name = "imgLogo" Or .Name = "imgArtisticName" Or .Name = "imgAccreditor" Or .Name = "imgCertificationBody" Or .Name = "imgTradeMark" Then
                                If htReportObjectSetting.ContainsKey(.Name) Then
                                    sNewValue = 改報告物件設定內容(htReportObjectSetting(.Name), eObject.ShowObject, "False")
                                Else
                                    sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "||0|0|||0|" & "False"
                                End If
                                clsNebula.維散列表(htReportObjectSetting, .Name, sNewValue)
                            End If
                        End With
                    Case CrystalDecisions.Shared.ReportObjectKind.FieldObject
                        objFieldObject = CType(objReportObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                        With objFieldObject
                            Try
                                iDecimalPlace = .FieldFormat.NumericFormat.DecimalPlaces
                            Catch ex As Exception
                                iDecimalPlace = 0
                            End Try
                            If .Name = "infTitle" Or .Name = "infOrganization" Or .Name = "infAddress" Then
                                If bShowNameAddressRegNo Then
                                    Select Case .Name
                                        Case "infTitle"
                                            ' Shown fields are stacked 120 twips from the left at
                                            ' tops 240, 480 and 720, one-sixth of an inch apart,
                                            ' and keep their own height and font.
                                            sNewValue = "120|240|" & .Width & "|" & .Height & "|" & .Font.Name & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|True"
                                        Case "infOrganization"
                                            sNewValue = "120|480|" & .Width & "|" & .Height & "|" & .Font.Name & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|True"
                                        Case "infAddress"
                                            sNewValue = "120|720|" & .Width & "|" & .Height & "|" & .Font.Name & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|True"
                                    End Select
                                Else
                                    ' When hidden, an existing entry keeps all slots but
                                    ' visibility; a new one is built from the design with
                                    ' visibility False.
                                    If htReportObjectSetting.ContainsKey(.Name) Then
                                        sNewValue = 改報告物件設定內容(htReportObjectSetting(.Name), eObject.ShowObject, "False")
                                    Else
                                        sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "|" & .Font.Name & "|" & .Font.Size & "|" & .Font.Style.GetHashCode & "||" & .ObjectFormat.HorizontalAlignment.ToString & "|" & iDecimalPlace & "|" & "False"
                                    End If
                                End If

                                clsNebula.維散列表(htReportObjectSetting, .Name, sNewValue)
                            End If
                        End With
                End Select
            Next

            Return htReportObjectSetting

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Performs the same imgSignature visibility update as 維散列表_隱藏簽名. It first reads the current
    ''' visibility through 取報告物件設定內容, which gives False when the key is absent. No value is assigned
    ''' to the function result, so it returns the Boolean default False.
    ''' </summary>
    Public Function 查散列表_報告物件顯示(ByVal htReportObjectSetting As Hashtable, ByVal _TargetReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal bShowSignature As Boolean) As Boolean

        Dim robjObject As CrystalDecisions.CrystalReports.Engine.ReportObject
        Dim objSignature As CrystalDecisions.CrystalReports.Engine.BlobFieldObject

        If CBool(取報告物件設定內容(htReportObjectSetting, "imgSignature", eObject.ShowObject)) Then
        End If

        If htReportObjectSetting.ContainsKey(("imgSignature")) Then
            sNewValue = 改報告物件設定內容(htReportObjectSetting("imgSignature"), eObject.ShowObject, bShowSignature.ToString)
        Else
            sNewValue = ""
            For Each robjObject In _TargetReport.ReportDefinition.ReportObjects
                If robjObject.Kind = CrystalDecisions.Shared.ReportObjectKind.BlobFieldObject Then
                    objSignature = CType(robjObject, CrystalDecisions.CrystalReports.Engine.BlobFieldObject)
                    With objSignature
                        If .Name = "imgSignature" Then sNewValue = .Left & "|" & .Top & "|" & .Width & "|" & .Height & "||0|0|||0|" & bShowSignature.ToString
                    End With
                End If
            Next
        End If

        If sNewValue <> "" Then clsNebula.維散列表(htReportObjectSetting, "imgSignature", sNewValue)

    End Function

    ''' <summary>
    ''' Replaces one slot of a pipe-delimited setting string and returns the rebuilt string; the
    ''' slot index follows the eObject order, 0 to 10. Putting NewFont into slot 4 of
    ''' 0|0|2000|240|OldFont|10|0||DefaultAlign|0|True gives the same string with NewFont in place
    ''' of OldFont. Empty slots survive because Split keeps them.
    ''' </summary>
    Public Function 改報告物件設定內容(ByVal sOriginalValue As String, ByVal eReportObject As eObject, ByVal sNewContent As String) As String
        Dim iControl As Integer
        Select Case eReportObject
            Case eObject.Left
                iControl = 0
            Case eObject.Top
                iControl = 1
            Case eObject.Width
                iControl = 2
            Case eObject.Height
                iControl = 3
            Case eObject.FontName
                iControl = 4
            Case eObject.FontSize
                iControl = 5
            Case eObject.FontStyleCode
                iControl = 6
            Case eObject.FontColor
                iControl = 7
            Case eObject.Alignment
                iControl = 8
            Case eObject.DecimalPlace
                iControl = 9
            Case eObject.ShowObject
                iControl = 10
        End Select

        ' A blank or whitespace-only original returns an empty string rather than a one-slot
        ' string. A string with fewer slots than the index comes back with nothing replaced.
        If sOriginalValue.Trim <> "" Then
            Dim sSetting(), sSet, sNewValue As String
            Dim iTemp As Integer
            sSetting = sOriginalValue.Split("|"c)
            ' Slots are counted from 0 as they are copied, and only the slot whose count equals
            ' the target index is swapped.
            For Each sSet In sSetting
                If iTemp = iControl Then
                    sNewValue &= sNewContent & "|"
                Else
                    sNewValue &= sSet & "|"
                End If
                iTemp += 1
            Next
            ' Every slot was followed by a separator, so the trailing | is cut off and the result
            ' has as many slots as the input.
            sNewValue = sNewValue.Substring(0, sNewValue.Length - 1)
            Return sNewValue
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Reads one slot of the setting stored under sKey. A missing key returns a default for each
    ''' slot, such as a fixed font name, size 10, DefaultAlign and False for visibility, so an
    ''' object with no stored setting reads as hidden. A stored string with fewer slots than
    ''' requested makes the array index throw.
    ''' </summary>
    Public Function 取報告物件設定內容(ByVal htReportObjectSetting As Hashtable, ByVal sKey As String, ByVal eReportObject As eObject) As String

        Dim iControl As Integer

        Select Case eReportObject
            Case eObject.Left
                iControl = 0
            Case eObject.Top
                iControl = 1
            Case eObject.Width
                iControl = 2
            Case eObject.Height
                iControl = 3
            Case eObject.FontName
                iControl = 4
            Case eObject.FontSize
                iControl = 5
            Case eObject.FontStyleCode
                iControl = 6
            Case eObject.FontColor
                iControl = 7
            Case eObject.Alignment
                iControl = 8
            Case eObject.DecimalPlace
                iControl = 9
            Case eObject.ShowObject
                iControl = 10
        End Select

        If htReportObjectSetting.ContainsKey(sKey) Then
            Dim sSetting() As String
            ' The stored value is trimmed before splitting, so leading or trailing spaces do not
            ' end up inside the first or last slot.
            Dim sOutput As String = CStr(htReportObjectSetting(sKey)).Trim
            sSetting = sOutput.Split("|"c)
            Return sSetting(iControl)
        Else
            Select Case eReportObject
                Case eObject.Left
                    Return "0"
                Case eObject.Top
                    Return "0"
                Case eObject.Width
                    Return "0"
                Case eObject.Height
                    Return "0"
                Case eObject.FontName
                    Return "Times New Roman"
                Case eObject.FontSize
                    Return "10"
                Case eObject.FontStyleCode
                    Return "0"
                Case eObject.FontColor
                    Return ""
                Case eObject.Alignment
                    Return "DefaultAlign"
                Case eObject.DecimalPlace
                    Return "0"
                Case eObject.ShowObject
                    Return "False"
            End Select
        End If

    End Function

#End Region

#Region "Config"

    ''' <summary>
    ''' Derives the product name from the six licence values in htConfig, counting each value above
    ''' 0 as a licensed module. One module gives the short single-module name and sets SingleModule
    ''' True. Any other count sets it False and returns the suite name, or the inventory suite name
    ''' when exactly five are licensed and Purchasing is the missing one.
    ''' </summary>
    Public Function 取程式名稱(ByVal htConfig As Hashtable) As String

        Dim iPurchasingInvoicing, iWarehousingFinanceContact, iModuleCount As Integer
        Dim sSingleModuleName As String

        ' A missing key reads as 0 because CByte(Nothing) is 0; a value above 255 makes CByte
        ' throw. The order of these checks matters only for sSingleModuleName, which keeps the
        ' last licensed module and is used only when exactly one is counted.
        If CByte(htConfig("PurchasingLic")) > 0 Then
            iModuleCount += 1
            iPurchasingInvoicing += 1
            sSingleModuleName = "Purchasing"
        End If

        If CByte(htConfig("InvoicingLic")) > 0 Then
            iModuleCount += 1
            iPurchasingInvoicing += 1
            sSingleModuleName = "Invoicing"
        End If

        If CByte(htConfig("WarehousingLic")) > 0 Then
            iModuleCount += 1
            iWarehousingFinanceContact += 1
            sSingleModuleName = "Inventory"
        End If

        If CByte(htConfig("ProductSaleLic")) > 0 Then
            iModuleCount += 1
            iPurchasingInvoicing += 1
            sSingleModuleName = "Product Sale"
        End If

        If CByte(htConfig("FinanceToolLic")) > 0 Then
            iModuleCount += 1
            iWarehousingFinanceContact += 1
            sSingleModuleName = "Finance Tool"
        End If

        If CByte(htConfig("ContactLic")) > 0 Then
            iModuleCount += 1
            iWarehousingFinanceContact += 1
            sSingleModuleName = "Contact"
        End If

        ' With only WarehousingLic above 0, the count is 1 and the returned name ends with
        ' Inventory, the display name used for warehousing.
        If iModuleCount = 1 Then
            htConfig = clsNebula.維散列表(htConfig, "SingleModule", "True")
            Return ("NBL " & sSingleModuleName)
        Else
            htConfig = clsNebula.維散列表(htConfig, "SingleModule", "False")
            ' With five modules the missing one decides: if Purchasing is missing, the inventory
            ' suite name is returned. Any other missing module gives the standard suite name, as
            ' do zero, two to four, or six modules.
            If iModuleCount = 5 Then
                If CByte(htConfig("PurchasingLic")) = 0 Then Return "NBL Inventory Suite"
                Return "NBL Business Suite"
            Else
                Return "NBL Business Suite"
            End If
        End If
    End Function

    ''' <summary>
    ''' Describes the licensed modules as display text. Modules fall into two groups of three:
    ''' purchasing, invoicing and product sale; and inventory, finance tool and contact. A full
    ''' group is named as a whole, a partial group lists its members joined by &amp;, and two
    ''' non-empty groups are joined by with.
    ''' </summary>
    Public Function 取程式詳情(ByVal htConfig As Hashtable) As String

        Dim iPurchasingInvoicing, iWarehousingFinanceContact, iModuleCount As Integer

        If CByte(htConfig("PurchasingLic")) > 0 Then
            iModuleCount += 1
            iPurchasingInvoicing += 1
        End If

        If CByte(htConfig("InvoicingLic")) > 0 Then
            iModuleCount += 1
            iPurchasingInvoicing += 1
        End If

        If CByte(htConfig("ProductSaleLic")) > 0 Then
            iModuleCount += 1
            iPurchasingInvoicing += 1
        End If

        If CByte(htConfig("WarehousingLic")) > 0 Then
            iModuleCount += 1
            iWarehousingFinanceContact += 1
        End If

        If CByte(htConfig("FinanceToolLic")) > 0 Then
            iModuleCount += 1
            iWarehousingFinanceContact += 1
        End If

        If CByte(htConfig("ContactLic")) > 0 Then
            iModuleCount += 1
            iWarehousingFinanceContact += 1
        End If

        ' Both groups full means all six modules are licensed, so the fixed summary is returned.
        If iPurchasingInvoicing > 2 And iWarehousingFinanceContact > 2 Then
            Return "All 6 modules"

        Else
            Dim sModuleCompose1, sModuleCompose2 As String
            If iPurchasingInvoicing > 2 Then
                sModuleCompose1 = "Purchasing, Invoicing & Product Sale"

            ElseIf iPurchasingInvoicing >= 1 Then
                If CByte(htConfig("PurchasingLic")) > 0 Then sModuleCompose1 = "Purchasing"
                If CByte(htConfig("InvoicingLic")) > 0 Then
                    If sModuleCompose1 = "" Then sModuleCompose1 = "Invoicing" Else sModuleCompose1 &= " & Invoicing"
                End If
                If CByte(htConfig("ProductSaleLic")) > 0 Then
                    If sModuleCompose1 = "" Then sModuleCompose1 = "Product Sale" Else sModuleCompose1 &= " & Product Sale"
                End If
            Else
                sModuleCompose1 = ""
            End If


            If iWarehousingFinanceContact > 2 Then
                sModuleCompose2 = "Inventory, Finance Tool & Contact"
            ElseIf iWarehousingFinanceContact >= 1 Then
                If CByte(htConfig("WarehousingLic")) > 0 AndAlso sModuleCompose2 = "" Then sModuleCompose2 = "Inventory"
                If CByte(htConfig("FinanceToolLic")) > 0 Then
                    If sModuleCompose2 = "" Then sModuleCompose2 = "Finance Tool" Else sModuleCompose2 &= " & Finance Tool"
                End If
                If CByte(htConfig("ContactLic")) > 0 Then
                    If sModuleCompose2 = "" Then sModuleCompose2 = "Contact" Else sModuleCompose2 &= " & Contact"
                End If
            Else
                sModuleCompose2 = ""
            End If

            ' Purchasing and Contact give Purchasing with Contact. Invoicing and Product Sale
            ' alone give Invoicing & Product Sale. No licences at all give No module.
            If iPurchasingInvoicing = 0 And iWarehousingFinanceContact = 0 Then
                Return "No module"
            ElseIf iPurchasingInvoicing = 0 Or iWarehousingFinanceContact = 0 Then
                Return sModuleCompose1 & sModuleCompose2
            Else
                Return sModuleCompose1 & " with " & sModuleCompose2
            End If
        End If
    End Function

    ''' <summary>
    ''' Marks the configuration as a free version and caps each module licence at 1. Values of 2 or
    ''' more become 1, while 0 and 1 stay, so unlicensed modules are not switched on. The table
    ''' returned by 維散列表 is reassigned after each write and then handed back.
    ''' </summary>
    Public Function 降為免費版(ByVal htConfig As Hashtable) As Hashtable
        With clsNebula
            htConfig = .維散列表(htConfig, "Free Version", "True")
            If CByte(htConfig("PurchasingLic")) >= 2 Then htConfig = .維散列表(htConfig, "PurchasingLic", "1")
            If CByte(htConfig("InvoicingLic")) >= 2 Then htConfig = .維散列表(htConfig, "InvoicingLic", "1")
            If CByte(htConfig("WarehousingLic")) >= 2 Then htConfig = .維散列表(htConfig, "WarehousingLic", "1")
            If CByte(htConfig("ProductSaleLic")) >= 2 Then htConfig = .維散列表(htConfig, "ProductSaleLic", "1")
            If CByte(htConfig("FinanceToolLic")) >= 2 Then htConfig = .維散列表(htConfig, "FinanceToolLic", "1")
            If CByte(htConfig("ContactLic")) >= 2 Then htConfig = .維散列表(htConfig, "ContactLic", "1")
            Return htConfig
        End With
    End Function

#End Region

#Region "Form"

    ''' <summary>
    ''' Maps a form file name to a new instance of that form class. Each call creates a fresh form
    ''' that is not yet displayed, and the caller owns it. Any unlisted name yields frmError rather
    ''' than Nothing.
    ''' </summary>
    Public Function 載入表格(ByVal sFormFile As String) As System.Windows.Forms.Form

        Select Case sFormFile
            Case "mdiBusinessSuite" : Return New mdiBusinessSuite

            Case "frmDatabaseManagement" : Return New frmDatabaseManagement
            Case "frmInitialize" : Return New frmInitialize
            Case "frmMenu" : Return New frmMenu
            Case "frmOption" : Return New frmOption
            Case "frmOrganizationInformation" : Return New frmOrganizationInformation
            Case "frmProgramUpgrade" : Return New frmProgramUpgrade
            Case "frmDatabaseSetup" : Return New frmDatabaseSetup
            Case "frmUser" : Return New frmUser
            Case "frmUserList" : Return New frmUserList

            Case "frmBasicCompany" : Return New frmBasicCompany
            Case "frmBasicItem" : Return New frmBasicItem
            Case "frmCallWarehouseInOutQuery" : Return New frmCallWarehouseInOutQuery
            Case "frmChangeLabel" : Return New frmChangeLabel
            Case "frmChangePassword" : Return New frmChangePassword
            Case "frmCommonEditor" : Return New frmCommonEditor
            Case "frmCurrencyConverter" : Return New frmCurrencyConverter
            Case "frmEvent" : Return New frmEvent
            Case "frmGroupEmail" : Return New frmGroupEmail
            Case "frmHelp" : Return New frmHelp
            Case "frmIdentitySelecter" : Return New frmIdentitySelecter
            Case "frmMasterImporter" : Return New frmMasterImporter
            Case "frmOrganizationSelecter" : Return New frmOrganizationSelecter
            Case "frmStatus" : Return New frmStatus
            Case "frmUnit" : Return New frmUnit

            Case "frmAccount" : Return New frmAccount
            Case "frmBank" : Return New frmBank
            Case "frmCompany" : Return New frmCompany
            Case "frmCustomer" : Return New frmCustomer
            Case "frmDocument" : Return New frmDocument
            Case "frmEmployee" : Return New frmEmployee
            Case "frmIncharge" : Return New frmIncharge
            Case "frmItem" : Return New frmItem
            Case "frmMaterial" : Return New frmMaterial
            Case "frmPerson" : Return New frmPerson
            Case "frmPosition" : Return New frmPosition
            Case "frmProduct" : Return New frmProduct
            Case "frmSignature" : Return New frmSignature
            Case "frmSupplier" : Return New frmSupplier

            Case "frmBillPayment" : Return New frmBillPayment
            Case "frmCustomerInvoice" : Return New frmCustomerInvoice
            Case "frmCustomerInvoiceInstalment" : Return New frmCustomerInvoiceInstalment
            Case "frmCustomerOrder" : Return New frmCustomerOrder
            Case "frmDeliveryClearance" : Return New frmDeliveryClearance
            Case "frmDiscrepancyDebitNote" : Return New frmDiscrepancyDebitNote
            Case "frmDiscrepancyDispose" : Return New frmDiscrepancyDispose
            Case "frmDiscrepancyReplace" : Return New frmDiscrepancyReplace
            Case "frmDiscrepancyReturn" : Return New frmDiscrepancyReturn
            Case "frmInstalment" : Return New frmInstalment
            Case "frmInvoiceCollection" : Return New frmInvoiceCollection
            Case "frmMaterialBuy" : Return New frmMaterialBuy
            Case "frmMaterialReceive" : Return New frmMaterialReceive
            Case "frmMaterialWarehouse" : Return New frmMaterialWarehouse
            Case "frmDeliveryOrder" : Return New frmDeliveryOrder
            Case "frmProductSale" : Return New frmProductSale
            Case "frmProductStore" : Return New frmProductStore
            Case "frmPurchaseOrder" : Return New frmPurchaseOrder
            Case "frmVoucher" : Return New frmVoucher
            Case "frmReceivingDiscrepancy" : Return New frmReceivingDiscrepancy
            Case "frmRemittance" : Return New frmRemittance
            Case "frmStockTransfer" : Return New frmStockTransfer
            Case "frmSupplierBill" : Return New frmSupplierBill
            Case "frmSupplierBillInstalment" : Return New frmSupplierBillInstalment

            Case "frmAccountQuery" : Return New frmAccountQuery
            Case "frmBankQuery" : Return New frmBankQuery
            Case "frmCompanyQuery" : Return New frmCompanyQuery
            Case "frmCustomerInvoiceQuery" : Return New frmCustomerInvoiceQuery
            Case "frmCustomerOrderQuery" : Return New frmCustomerOrderQuery
            Case "frmCustomerQuery" : Return New frmCustomerQuery
            Case "frmDeliveryOrderQuery" : Return New frmDeliveryOrderQuery
            Case "frmEmployeeQuery" : Return New frmEmployeeQuery
            Case "frmExchangeRateQuery" : Return New frmExchangeRateQuery
            Case "frmInstalmentQuery" : Return New frmInstalmentQuery
            Case "frmMaterialQuery" : Return New frmMaterialQuery
            Case "frmMaterialBuyQuery" : Return New frmMaterialBuyQuery
            Case "frmMaterialCostQuery" : Return New frmMaterialCostQuery
            Case "frmMaterialReceiveQuery" : Return New frmMaterialReceiveQuery
            Case "frmMaterialWarehouseQuery" : Return New frmMaterialWarehouseQuery
            Case "frmPersonQuery" : Return New frmPersonQuery
            Case "frmProductContentQuery" : Return New frmProductContentQuery
            Case "frmProductPriceQuery" : Return New frmProductPriceQuery
            Case "frmProductQuery" : Return New frmProductQuery
            Case "frmProductSaleQuery" : Return New frmProductSaleQuery
            Case "frmProductStoreQuery" : Return New frmProductStoreQuery
            Case "frmPurchaseOrderQuery" : Return New frmPurchaseOrderQuery
            Case "frmReceivingDiscrepancyQuery" : Return New frmReceivingDiscrepancyQuery
            Case "frmSupplierBillQuery" : Return New frmSupplierBillQuery
            Case "frmSupplierQuery" : Return New frmSupplierQuery
            Case "frmRemittanceQuery" : Return New frmRemittanceQuery
            Case "frmVoucherQuery" : Return New frmVoucherQuery

            Case "frmAccountList" : Return New frmAccountList
            Case "frmBankList" : Return New frmBankList
            Case "frmChequeBankIn" : Return New frmChequeBankIn
            Case "frmChequePrinter" : Return New frmChequePrinter
            Case "frmCompanyList" : Return New frmCompanyList
            Case "frmCustomerInvoiceList" : Return New frmCustomerInvoiceList
            Case "frmCustomerInvoiceSheet" : Return New frmCustomerInvoiceSheet
            Case "frmCustomerList" : Return New frmCustomerList
            Case "frmCustomerOrderList" : Return New frmCustomerOrderList
            Case "frmCustomerOrderSheet" : Return New frmCustomerOrderSheet
            Case "frmDeliveryOrderList" : Return New frmDeliveryOrderList
            Case "frmDeliveryOrderSheet" : Return New frmDeliveryOrderSheet
            Case "frmEmployeeList" : Return New frmEmployeeList
            Case "frmEnvelopePrinter" : Return New frmEnvelopePrinter
            Case "frmMaterialBuyList" : Return New frmMaterialBuyList
            Case "frmMaterialCostList" : Return New frmMaterialCostList
            Case "frmMaterialList" : Return New frmMaterialList
            Case "frmMaterialReceiveList" : Return New frmMaterialReceiveList
            Case "frmMaterialStockList" : Return New frmMaterialStockList
            Case "frmOrganizationList" : Return New frmOrganizationList
            Case "frmPersonList" : Return New frmPersonList
            Case "frmProductContentList" : Return New frmProductContentList
            Case "frmProductList" : Return New frmProductList
            Case "frmProductOfferSheet" : Return New frmProductOfferSheet
            Case "frmProductPriceList" : Return New frmProductPriceList
            Case "frmProductSaleList" : Return New frmProductSaleList
            Case "frmProductSaleSheet" : Return New frmProductSaleSheet
            Case "frmProductStockList" : Return New frmProductStockList
            Case "frmPurchaseOrderList" : Return New frmPurchaseOrderList
            Case "frmPurchaseOrderSheet" : Return New frmPurchaseOrderSheet
            Case "frmVoucherSheet" : Return New frmVoucherSheet
            Case "frmReceivingDiscrepancySheet" : Return New frmReceivingDiscrepancySheet
            Case "frmSupplierBillList" : Return New frmSupplierBillList
            Case "frmSupplierList" : Return New frmSupplierList
            Case "frmTransactList" : Return New frmTransactList

            Case "frmReprintCustomerInvoice" : Return New frmReprintCustomerInvoice
            Case "frmReprintCustomerOrder" : Return New frmReprintCustomerOrder
            Case "frmReprintDeliveryOrder" : Return New frmReprintDeliveryOrder
            Case "frmReprintDiscrepancyDebitNote" : Return New frmReprintDiscrepancyDebitNote
            Case "frmReprintDiscrepancyReturn" : Return New frmReprintDiscrepancyReturn
            Case "frmReprintProductSale" : Return New frmReprintProductSale
            Case "frmReprintPurchaseOrder" : Return New frmReprintPurchaseOrder
            Case "frmReprintVoucher" : Return New frmReprintVoucher

            Case "frmCurrencyForex" : Return New frmCurrencyForex
            Case "frmOrganization" : Return New frmOrganization
            Case "frmPayment" : Return New frmPayment
            Case "frmShip" : Return New frmShip
            Case "frmMaterialQuote" : Return New frmMaterialQuote
            Case "frmProductContent" : Return New frmProductContent
            Case "frmProductOffer" : Return New frmProductOffer

            Case "frmCategory" : Return New frmCategory
            Case "frmDepartment" : Return New frmDepartment
            Case "frmField" : Return New frmField
            Case "frmLogin" : Return New frmLogin
            Case "frmReportConfiguration" : Return New frmReportConfiguration
            Case "frmReportImporter" : Return New frmReportImporter
            Case "frmSwitchOrganization" : Return New frmSwitchOrganization
            Case "frmUserOption" : Return New frmUserOption

            Case "frmAbout" : Return New frmAbout
            Case "frmCheckUpdate" : Return New frmCheckUpdate
            Case "frmHowToStart" : Return New frmHowToStart
            Case "frmLicenseAgreement" : Return New frmLicenseAgreement
            Case "frmSupport" : Return New frmSupport
            Case "frmWebBrowser" : Return New frmWebBrowser

            ' The fallback is a separate error form, so an unknown name still gives a usable form
            ' instead of Nothing.
            Case Else : Return New frmError

        End Select

    End Function

#End Region

#Region "Report"

    ''' <summary>
    ''' Report counterpart of 載入表格: returns a new instance of the named report class, or rpError for
    ''' an unknown name. The caller must close and dispose it, as 取報告版本 does.
    ''' </summary>
    Public Function 載入報告(ByVal sReportFile As String) As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Select Case sReportFile

            Case "prCheque" : Return New prCheque
            Case "prChequeBack" : Return New prChequeBack

            Case "lsOrganizationDetail" : Return New lsOrganizationDetail
            Case "lsOrganizationLabel" : Return New lsOrganizationLabel
            Case "lsBankDetail" : Return New lsBankDetail
            Case "lsBankIncharge" : Return New lsBankIncharge
            Case "lsBankLabel" : Return New lsBankLabel
            Case "lsAccountByCompany" : Return New lsAccountByCompany
            Case "lsAccountByType" : Return New lsAccountByType
            Case "lsMaterialDetail" : Return New lsMaterialDetail
            Case "lsProductDetail" : Return New lsProductDetail
            Case "lsSupplierDetail" : Return New lsSupplierDetail
            Case "lsSupplierIncharge" : Return New lsSupplierIncharge
            Case "lsSupplierLabel" : Return New lsSupplierLabel
            Case "lsCustomerDetail" : Return New lsCustomerDetail
            Case "lsCustomerIncharge" : Return New lsCustomerIncharge
            Case "lsCustomerLabel" : Return New lsCustomerLabel
            Case "lsEmployeeDetail" : Return New lsEmployeeDetail
            Case "lsEmployeeLabel" : Return New lsEmployeeLabel
            Case "lsEmployeeByPosition" : Return New lsEmployeeByPosition
            Case "lsMaterialCostByCategory" : Return New lsMaterialCostByCategory
            Case "lsMaterialCostBySupplier" : Return New lsMaterialCostBySupplier
            Case "lsProductPriceByCategory" : Return New lsProductPriceByCategory
            Case "lsProductPriceByCustomer" : Return New lsProductPriceByCustomer
            Case "lsProductContent" : Return New lsProductContent
            Case "lsPurchaseOrderByCategory" : Return New lsPurchaseOrderByCategory
            Case "lsPurchaseOrderBySupplier" : Return New lsPurchaseOrderBySupplier
            Case "lsPurchaseOrderSummary" : Return New lsPurchaseOrderSummary
            Case "lsMaterialReceiveByMaterial" : Return New lsMaterialReceiveByMaterial
            Case "lsMaterialReceiveBySupplier" : Return New lsMaterialReceiveBySupplier
            Case "lsMaterialInOut" : Return New lsMaterialInOut
            Case "lsMaterialStock" : Return New lsMaterialStock
            Case "lsMaterialStockAverageValue" : Return New lsMaterialStockAverageValue
            Case "lsMaterialStockStandardValue" : Return New lsMaterialStockStandardValue
            Case "lsSupplierBill" : Return New lsSupplierBill
            Case "lsMaterialBuyByCategory" : Return New lsMaterialBuyByCategory
            Case "lsMaterialBuyByEmployee" : Return New lsMaterialBuyByEmployee
            Case "lsMaterialBuyBySupplier" : Return New lsMaterialBuyBySupplier
            Case "lsMaterialBuySummary" : Return New lsMaterialBuySummary

            Case "rcDiscrepancyDispose" : Return New rcDiscrepancyDispose
            Case "lsCustomerOrderByCategory" : Return New lsCustomerOrderByCategory
            Case "lsCustomerOrderByCustomer" : Return New lsCustomerOrderByCustomer
            Case "lsCustomerOrderByEmployee" : Return New lsCustomerOrderByEmployee
            Case "lsCustomerOrderSummary" : Return New lsCustomerOrderSummary
            Case "lsDeliveryOrderByProduct" : Return New lsDeliveryOrderByProduct
            Case "lsDeliveryOrderByCustomer" : Return New lsDeliveryOrderByCustomer
            Case "lsProductInOut" : Return New lsProductInOut
            Case "lsProductStock" : Return New lsProductStock
            Case "lsProductStockAverageValue" : Return New lsProductStockAverageValue
            Case "lsProductStockStandardValue" : Return New lsProductStockStandardValue

            Case "lsCustomerInvoice" : Return New lsCustomerInvoice
            Case "lsProductSaleByCategory" : Return New lsProductSaleByCategory
            Case "lsProductSaleByCustomer" : Return New lsProductSaleByCustomer
            Case "lsProductSaleByEmployee" : Return New lsProductSaleByEmployee
            Case "lsProductSaleSummary" : Return New lsProductSaleSummary
            Case "lsTransactByAccount" : Return New lsTransactByAccount
            Case "lsTransactByCompany" : Return New lsTransactByCompany

            Case "lsAccessLevel" : Return New lsAccessLevel
            Case "lsUserAccess" : Return New lsUserAccess

            Case "prEnvelope_10" : Return New prEnvelope_10
            Case "prEnvelope_C4" : Return New prEnvelope_C4
            Case "prEnvelope_C5" : Return New prEnvelope_C5
            Case "prEnvelope_C6" : Return New prEnvelope_C6

            Case "shLetterHead" : Return New shLetterHead
            Case "shProductOffer" : Return New shProductOffer
            Case "shProductStandardPrice" : Return New shProductStandardPrice
            Case "shPurchaseOrder" : Return New shPurchaseOrder
            Case "shReceiveDiscrepancy" : Return New shReceiveDiscrepancy
            Case "shDiscrepancyDebitNote" : Return New shDiscrepancyDebitNote
            Case "shDiscrepancyReturn" : Return New shDiscrepancyReturn

            Case "shCustomerOrder" : Return New shCustomerOrder
            Case "shDeliveryOrder" : Return New shDeliveryOrder

            Case "shCustomerInvoice" : Return New shCustomerInvoice
            Case "shProductSale" : Return New shProductSale
            Case "shPaymentVoucher" : Return New shPaymentVoucher
            Case "shReceipt" : Return New shReceipt

            ' Because unknown names return rpError, the Nothing check in 取報告版本 never sees an
            ' unknown name.
            Case Else : Return New rpError

        End Select

    End Function

#End Region

#Region "Update"

    ''' <summary>
    ''' Brings the database from sPresentDBVersion up to the latest step by running each version
    ''' step in order inside one Try. Each If compares the version left by the step before it, so a
    ''' call that starts at 1.3.5 runs every step from 1.3.6 through 1.4.3. Afterwards the form
    ''' records are refreshed from Form.xml and success is flagged. A status window stays up
    ''' throughout and is closed in Finally.
    ''' </summary>
    Public Sub 更新資料庫( _
         ByVal sPresentDBVersion As String, _
ByVal pathConfigBin As String, _
ByVal htConfig As Hashtable)

        ' tSetupLog starts from the existing log text, then gets a separator, a timestamp line and
        ' one line for each step that completes or fails.
        tSetupLog = clsNebula.開文件檔至字串("SetupLog.txt", NebulaClassLibrary.NebulaClass.ePOP.ALL)
        tSetupLog = tSetupLog & vbCrLf & "===================================================="
        tSetupLog = tSetupLog & vbCrLf & "Database Update at " & Now()

        Dim frmUpdateStatus As New frmStatus

        ' Reset before any work, so a failed run reports False through UpdateSuccess.
        bUpdateSuccess = False

        With clsEagle
            'Database connection infomation
            .ServerName = _ServerName
            ' The connection fields are copied into clsEagle once, before any step runs; every
            ' batch below uses that connection.
            .Database = _Database
            .UserID = _UserID
            .Password = _Password

            Try
                ' Each step advances sPresentDBVersion only after its batch finishes. On failure,
                ' the version shown and logged is therefore the last step that completed.
                If sPresentDBVersion = "1.0.0" Then
                    frmUpdateStatus.Show("Updating to 1.0.1.", "Status", 0)
                    Call batUpdateTo101()
                    sPresentDBVersion = "1.0.1"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.0.1 : Success"
                End If


                If sPresentDBVersion = "1.0.1" Then
                    frmUpdateStatus.Show("Updating to 1.1.0.", "Status", 0)
                    Call batUpdateTo110()
                    sPresentDBVersion = "1.1.0"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.1.0 : Success"
                End If

                If sPresentDBVersion = "1.1.0" Then
                    frmUpdateStatus.Show("Updating to 1.2.0.", "Status", 0)
                    Call batUpdateTo120()
                    sPresentDBVersion = "1.2.0"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.0 : Success"
                End If

                If sPresentDBVersion = "1.2.0" Then
                    frmUpdateStatus.Show("Updating to 1.2.1.", "Status", 0)
                    Call batUpdateTo121()
                    sPresentDBVersion = "1.2.1"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.1 : Success"
                End If

                If sPresentDBVersion = "1.2.1" Then
                    frmUpdateStatus.Show("Updating to 1.2.2.", "Status", 0)
                    Call batUpdateTo122()
                    sPresentDBVersion = "1.2.2"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.2 : Success"
                End If

                If sPresentDBVersion = "1.2.2" Then
                    frmUpdateStatus.Show("Updating to 1.2.3.", "Status", 0)
                    Call batUpdateTo123()
                    sPresentDBVersion = "1.2.3"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.3 : Success"
                End If

                If sPresentDBVersion = "1.2.3" Then
                    frmUpdateStatus.Show("Updating to 1.2.4.", "Status", 0)
                    Call batUpdateTo124()
                    sPresentDBVersion = "1.2.4"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.4 : Success"
                End If

                If sPresentDBVersion = "1.2.4" Then
                    frmUpdateStatus.Show("Updating to 1.2.5.", "Status", 0)
                    ' The 1.2.5, 1.2.9 and 1.3.7 steps also rewrite the config file, so they
                    ' receive the config path and table.
                    Call batUpdateTo125(pathConfigBin, htConfig)
                    sPresentDBVersion = "1.2.5"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.5 : Success"
                End If

                If sPresentDBVersion = "1.2.5" Then
                    frmUpdateStatus.Show("Updating to 1.2.6.", "Status", 0)
                    Call batUpdateTo126()
                    sPresentDBVersion = "1.2.6"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.6 : Success"
                End If

                If sPresentDBVersion = "1.2.6" Then
                    frmUpdateStatus.Show("Updating to 1.2.7.", "Status", 0)
                    Call batUpdateTo127()
                    sPresentDBVersion = "1.2.7"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.7 : Success"
                End If

                If sPresentDBVersion = "1.2.7" Then
                    frmUpdateStatus.Show("Updating to 1.2.8.", "Status", 0)
                    Call batUpdateTo128()
                    sPresentDBVersion = "1.2.8"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.8 : Success"
                End If

                If sPresentDBVersion = "1.2.8" Then
                    frmUpdateStatus.Show("Updating to 1.2.9.", "Status", 0)
                    Call batUpdateTo129(pathConfigBin, htConfig)
                    sPresentDBVersion = "1.2.9"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.2.9 : Success"
                End If

                If sPresentDBVersion = "1.2.9" Then
                    frmUpdateStatus.Show("Updating to 1.3.0.", "Status", 0)
                    Call batUpdateTo130()
                    sPresentDBVersion = "1.3.0"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.3.0 : Success"
                End If

                If sPresentDBVersion = "1.3.0" Then
                    frmUpdateStatus.Show("Updating to 1.3.1.", "Status", 0)
                    Call batUpdateTo131()
                    sPresentDBVersion = "1.3.1"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.3.1 : Success"
                End If

                If sPresentDBVersion = "1.3.1" Then
                    frmUpdateStatus.Show("Updating to 1.3.2.", "Status", 0)
                    Call batUpdateTo132()
                    sPresentDBVersion = "1.3.2"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.3.2 : Success"
                End If

                If sPresentDBVersion = "1.3.2" Then
                    frmUpdateStatus.Show("Updating to 1.3.3.", "Status", 0)
                    Call batUpdateTo133()
                    sPresentDBVersion = "1.3.3"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.3.3 : Success"
                End If

                If sPresentDBVersion = "1.3.3" Then
                    frmUpdateStatus.Show("Updating to 1.3.4.", "Status", 0)
                    Call batUpdateTo134()
                    sPresentDBVersion = "1.3.4"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.3.4 : Success"
                End If

                If sPresentDBVersion = "1.3.4" Then
                    frmUpdateStatus.Show("Updating to 1.3.5.", "Status", 0)
                    Call batUpdateTo135()
                    sPresentDBVersion = "1.3.5"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.3.5 : Success"
                End If

                If sPresentDBVersion = "1.3.5" Then
                    frmUpdateStatus.Show("Updating to 1.3.6.", "Status", 0)
                    Call batUpdateTo136()
                    sPresentDBVersion = "1.3.6"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.3.6 : Success"
                End If

                If sPresentDBVersion = "1.3.6" Then
                    frmUpdateStatus.Show("Updating to 1.3.7.", "Status", 0)
                    Call batUpdateTo137(pathConfigBin, htConfig)
                    sPresentDBVersion = "1.3.7"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.3.7 : Success"
                End If

                If sPresentDBVersion = "1.3.7" Then
                    frmUpdateStatus.Show("Updating to 1.4.0.", "Status", 0)
                    Call batUpdateTo140()
                    sPresentDBVersion = "1.4.0"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.4.0 : Success"
                End If

                If sPresentDBVersion = "1.4.0" Then
                    frmUpdateStatus.Show("Updating to 1.4.1.", "Status", 0)
                    Call batUpdateTo141()
                    sPresentDBVersion = "1.4.1"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.4.1 : Success"
                End If

                If sPresentDBVersion = "1.4.1" Then
                    frmUpdateStatus.Show("Updating to 1.4.2.", "Status", 0)
                    Call batUpdateTo142()
                    sPresentDBVersion = "1.4.2"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.4.2 : Success"
                End If

                If sPresentDBVersion = "1.4.2" Then
                    frmUpdateStatus.Show("Updating to 1.4.3.", "Status", 0)
                    Call batUpdateTo143()
                    sPresentDBVersion = "1.4.3"
                    tSetupLog = tSetupLog & vbCrLf & "Update to 1.4.3 : Success"
                End If

                ' Runs only after every step has succeeded and catches its own errors, so a
                ' missing or mismatched Form.xml is logged without failing the update. The 143
                ' passed here must match the suffix of the XML file's DataSetName.
                sbrUpdateFormTableFromXML(143)

                sPresentTask = "Update to 1.4.3"
                bUpdateSuccess = True
                ' The demo notice appears only when both config keys are true; a missing key reads
                ' as False through CBool(Nothing).
                If CBool(htConfig("Demo")) And CBool(htConfig("Database Attached")) Then
                    MsgBox("Contain of demo database does not update, it is recommended to transfer the latest demo database.", 0, sPresentTask)
                End If

            Catch sqlerror As Exception
                ' The title names the last version reached, so the user knows where the next run
                ' will resume.
                sPresentTask = "Update from " & sPresentDBVersion
                ' An error message containing not been initialized is reported as a missing update
                ' file; any other error shows its own text. Both cases include the version
                ' reached.
                If sqlerror.Message.IndexOf("not been initialized") >= 0 Then
                    MsgBox("File required for updating is missing." & vbCrLf & "Present database version: " & sPresentDBVersion, 16, sPresentTask)
                Else
                    MsgBox(sqlerror.Message & vbCrLf & "Present database version: " & sPresentDBVersion, 16, sPresentTask)
                End If

                tSetupLog = tSetupLog & vbCrLf & "Database Version : " & sPresentDBVersion
                tSetupLog = tSetupLog & vbCrLf & sPresentTask & " : Failed" & " - " & sqlerror.Message

            Finally
                ' The status window closes whether the update succeeded or failed.
                frmUpdateStatus.Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Each batch runs SQL script files read from a versioned folder under _PROGRAM_DIRECTORY, then
    ''' stores the new version number through 維資料庫版本. The path is joined without a separator, so the
    ''' directory value must end with a backslash. An exception in any script stops the batch before
    ''' the version is stored.
    ''' </summary>
    Private Sub batUpdateTo101()
        With clsNebula
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.0.1\A1_0_1_Communication_Add.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.0.1\A1_0_1_Communication_Correct.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.0.1\C1_0_1_DBVersion_Maintain.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.維資料庫版本(1, 0, 1, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Runs 增大眾執行權 before the scripts. Afterwards it deletes two form records by ID if 取表格證 finds
    ''' them, passing ePOP.THROW_EX so a failed delete stops the update.
    ''' </summary>
    Private Sub batUpdateTo110()
        With clsNebula
            clsEagle.增大眾執行權("Item_AddBasic")
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.1.0\A1_1_0_vPerson_Communication.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.1.0\C1_1_0_Form_Maintain.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
        End With

        With clsEagle
            If .取表格證("frmTransact") <> 0 Then .刪表格(.取表格證("frmTransact"), EagleClass.ePOP.THROW_EX)
            If .取表格證("frmWelcome") <> 0 Then .刪表格(.取表格證("frmWelcome"), EagleClass.ePOP.THROW_EX)
            .維資料庫版本(1, 1, 0, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Each CorrectBasic script is followed by a 增大眾執行權 call on the name that matches the script's
    ''' file name.
    ''' </summary>
    Private Sub batUpdateTo120()

        With clsNebula

            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.0\A1_2_0_Communication_Add.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.0\A1_2_0_Communication_Correct.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))

            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.0\C1_2_0_Company_CorrectBasic.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.增大眾執行權("Company_CorrectBasic")

            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.0\C1_2_0_Bank_CorrectBasic.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.增大眾執行權("Bank_CorrectBasic")

            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.0\C1_2_0_Supplier_CorrectBasic.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.增大眾執行權("Supplier_CorrectBasic")

            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.0\C1_2_0_Customer_CorrectBasic.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.增大眾執行權("Customer_CorrectBasic")

            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.0\C1_2_0_Item_CorrectBasic.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.增大眾執行權("Item_CorrectBasic")

            clsEagle.維資料庫版本(1, 2, 0, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Stores a letterhead option for organization 0 and then the version; no scripts run.
    ''' </summary>
    Private Sub batUpdateTo121()
        With clsNebula
            clsEagle.維選擇(0, "chkLetterHeadImage", "True", EagleClass.ePOP.NONE)
            clsEagle.維資料庫版本(1, 2, 1, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Version-only step: the stored version number is the only change.
    ''' </summary>
    Private Sub batUpdateTo122()
        With clsNebula
            clsEagle.維資料庫版本(1, 2, 2, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo123()
        With clsNebula
            clsEagle.維資料庫版本(1, 2, 3, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo124()
        With clsNebula
            clsEagle.維資料庫版本(1, 2, 4, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Sets two config entries and saves the table to the config file before the script runs. The
    ''' config change stays saved even if the script then fails.
    ''' </summary>
    Private Sub batUpdateTo125(ByVal pathConfigBin As String, ByVal htConfig As Hashtable)
        With clsNebula

            htConfig = clsNebula.維散列表(htConfig, "SingleModule", "False")
            htConfig = clsNebula.維散列表(htConfig, "Name", "NBL Business Suite")

            .存散列表至二元檔(pathConfigBin, htConfig, False)

            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.5\A1_2_5_Transact_CancelCheque.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))

            clsEagle.維資料庫版本(1, 2, 5, EagleClass.ePOP.ALL)

        End With
    End Sub

    Private Sub batUpdateTo126()
        With clsNebula
            clsEagle.維資料庫版本(1, 2, 6, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo127()
        With clsNebula
            clsEagle.維資料庫版本(1, 2, 7, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo128()
        With clsNebula
            clsEagle.維資料庫版本(1, 2, 8, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Adds a website entry and clears the trial flag, saves the config, and runs the initial-setup
    ''' check script. It then deletes two form records by fixed ID with ePOP.NONE before storing the
    ''' version.
    ''' </summary>
    Private Sub batUpdateTo129(ByVal pathConfigBin As String, ByVal htConfig As Hashtable)
        With clsNebula
            htConfig = .維散列表(htConfig, "nblWebSite", "obvovik.com")
            htConfig = .維散列表(htConfig, "Trial", "False")

            .存散列表至二元檔(pathConfigBin, htConfig, False)

            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.2.9\C1_2_9_Check_InitialSetup_Done.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))

        End With
        With clsEagle
            .刪表格(19, EagleClass.ePOP.NONE)
            .刪表格(112, EagleClass.ePOP.NONE)
            .維資料庫版本(1, 2, 9, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Runs 增大眾執行權 on names that match earlier scripts, then runs the back-page correction script
    ''' and runs 增大眾執行權 on its name.
    ''' </summary>
    Private Sub batUpdateTo130()
        With clsNebula
            clsEagle.增大眾執行權("Transact_CancelCheque")
            clsEagle.增大眾執行權("Check_InitialSetup_Done")
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.3.0\C1_3_0_PrintSetting_CorrectBackPage.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.增大眾執行權("PrintSetting_CorrectBackPage")
        End With

        With clsEagle
            .維資料庫版本(1, 3, 0, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo131()

        With clsEagle
            .維資料庫版本(1, 3, 1, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo132()
        With clsNebula
            ' Two scripts with no grant calls, followed by the version.
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.3.2\A1_3_2_vCompany_Communication.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.3.2\A1_3_2_Item_AddBasic.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
        End With

        With clsEagle
            .維資料庫版本(1, 3, 2, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo133()
        With clsNebula
        End With

        With clsEagle
            .維資料庫版本(1, 3, 3, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo134()
        With clsNebula
        End With

        With clsEagle
            .維資料庫版本(1, 3, 4, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo135()
        With clsNebula
        End With

        With clsEagle
            .維資料庫版本(1, 3, 5, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo136()
        With clsNebula
        End With

        With clsEagle
            .維資料庫版本(1, 3, 6, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Renames only the exact old value of the Name entry. Any other name, including one already
    ''' updated, is left alone and the config file is not rewritten.
    ''' </summary>
    Private Sub batUpdateTo137(ByVal pathConfigBin As String, ByVal htConfig As Hashtable)
        With clsNebula

            If CStr(htConfig("Name")) = "Business Suite" Then
                htConfig = clsNebula.維散列表(htConfig, "Name", "NBL Business Suite")
                .存散列表至二元檔(pathConfigBin, htConfig, False)
            End If
        End With

        With clsEagle
            .維資料庫版本(1, 3, 7, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo140()

        With clsNebula

            ' Five view scripts run in a fixed order; a failure in one leaves the later ones unrun
            ' and the version at 1.3.7.
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.4.0\A1_4_0_vMaterialReceive_PurchaseOrder.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.4.0\A1_4_0_vDeliveryOrder_CustomerOrder.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.4.0\A1_4_0_vSupplierBill_MaterialReceive.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.4.0\A1_4_0_vCustomerInvoice_DeliveryOrder.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
            clsEagle.執行SQL碼(.開文件檔至字串(_PROGRAM_DIRECTORY + "v1.4.0\A1_4_0_vReceiveDiscrepancy_PurchaseOrder.sql", NebulaClassLibrary.NebulaClass.ePOP.BIN))
        End With

        With clsEagle
            .維資料庫版本(1, 4, 0, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo141()
        With clsEagle
            .維資料庫版本(1, 4, 1, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Drops a stored procedure with a literal statement. Any error, such as the procedure already
    ''' being gone, is swallowed so the step still stores its version.
    ''' </summary>
    Private Sub batUpdateTo142()
        With clsNebula
            Try
                clsEagle.執行SQL碼("DROP PROCEDURE ChangeAdminPassword")
            Catch ex As Exception

            End Try
        End With

        With clsEagle
            .維資料庫版本(1, 4, 2, EagleClass.ePOP.ALL)
        End With
    End Sub

    Private Sub batUpdateTo143()
        With clsEagle
            .維資料庫版本(1, 4, 3, EagleClass.ePOP.ALL)
        End With
    End Sub

    ''' <summary>
    ''' Refreshes form records from Form.xml. The file's DataSetName must be BSForm_ followed by the
    ''' expected number, such as BSForm_143; then each dtForm row is written through 維表格 with
    ''' trimmed name and file columns and its six module flags. A different DataSetName only logs a
    ''' version mismatch.
    ''' </summary>
    Private Sub sbrUpdateFormTableFromXML(ByVal iVerValue As Integer)
        Try
            dsForm = clsNebula.開XML檔至數據集("Form.xml", False)
            If dsForm.DataSetName = "BSForm_" + iVerValue.ToString Then
                For Each rwForm In dsForm.Tables("dtForm").Rows
                    ' Rows are written one at a time with ePOP.SYSTEM, so an exception part-way
                    ' leaves the earlier rows updated.
                    clsEagle.維表格(rwForm("FormTypeID"), CStr(rwForm("FormName")).Trim, CStr(rwForm("FormFile")).Trim, rwForm("MenuText"), rwForm("Purchasing"), rwForm("Invoicing"), rwForm("Warehousing"), rwForm("ProductSale"), rwForm("FinanceTool"), rwForm("Contact"), rwForm("IsGlobal"), rwForm("HideMenu"), EagleClass.ePOP.SYSTEM)
                Next
            Else
                tSetupLog = tSetupLog & vbCrLf & "Form Table update : Failed - Form.xml different version"
            End If
        Catch ex As Exception
            ' Every exception, including a failure inside 維表格, is logged as a missing file,
            ' whatever its real cause.
            tSetupLog = tSetupLog & vbCrLf & "Form Table update : Failed - Form.xml not found"

        End Try

    End Sub

#End Region

#End Region

End Class
