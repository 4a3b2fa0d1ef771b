''' <summary>
''' Shows one material's warehouse in/out records for an organization, over a date range, in a modal
''' dialog. CallForm stores the range, gives the grid its connection settings, material and
''' organization filters, then loads it before ShowDialog. ShowDialog returns only after OK closes
''' the form. The show-all checkbox switches the grid's date filter between a wide range and the
''' stored one, reloading each time.
''' </summary>
Public Class frmCallWarehouseInOutQuery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept so that unchecking show-all can restore the range passed to CallForm.
    ''' </summary>
    Private yWarehouseDateFrom As Date
    Private yWarehouseDateTill As Date
    Dim MDI As New mdiBusinessSuite
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' The grid is configured and loaded before ShowDialog, so its data is in place when the dialog
    ''' appears.
    ''' </summary>
    Public Sub CallForm(ByVal iMaterialID As Integer, ByVal ORGANIZATION_ID As Short, ByVal yFromDate As Date, ByVal yTillDate As Date, ByVal sMaterialQuantityFormat As String, ByVal sServerName As String, ByVal sDatabase As String, ByVal sUserID As String, ByVal sPassword As String)

        yWarehouseDateFrom = yFromDate
        yWarehouseDateTill = yTillDate

        With grdWarehouse
            .ServerName = sServerName
            .Database = sDatabase
            .UserID = sUserID
            .Password = sPassword
            .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByMaterialID = iMaterialID
            .FindFromWarehouseDate = yFromDate
            .FindTillWarehouseDate = yTillDate
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto
            .LoadWarehouse()
            .TransferToVariable()
        End With
        Me.ShowDialog()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' The column style is set again on every resize of the grid.
    ''' </summary>
    Private Sub grdWarehouse_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouse.SizeChanged
        With grdWarehouse
            .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto
        End With
    End Sub

    Private Sub chkShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAll.CheckedChanged
        With grdWarehouse
            If chkShowAll.Checked Then
                ' Show-all covers 1 January 1920 through the current date rather than the caller's
                ' till date.
                .FindFromWarehouseDate = #1/1/1920#
                .FindTillWarehouseDate = Today
            Else
                .FindFromWarehouseDate = yWarehouseDateFrom
                .FindTillWarehouseDate = yWarehouseDateTill
            End If
            .LoadWarehouse()
        End With
    End Sub
End Class
