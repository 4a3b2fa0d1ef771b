Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' The query forms (materials, products, product prices, instalments), each opened as its menu opens it and
''' driven as a user drives it on a fresh Eagle1 database of the SQL Server stand-in
''' (MasterFormTests.fcnNewDatabase / fcnRun).
''' </summary>
<Collection("Business Suite forms")>
Public Class QueryFormTests

    Private Const ORG As Short = MasterFormTests.ORG
    Private Const NONE As EagleClass.ePOP = MasterFormTests.NONE

    <Fact>
    Public Sub MaterialAndProductQuery_OpenEmpty_ThenListWhatTheEditorsMade()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("itemquery")
        Dim frmMaterial As New frmMaterialQuery
        Dim frmProduct As New frmProductQuery
        Assert.Empty(MasterFormTests.fcnRun(frmMaterial, Sub() Assert.Equal(0, frmMaterial.grdMaterial.RowCount)))
        Assert.Empty(MasterFormTests.fcnRun(frmProduct, Sub() Assert.Equal(0, frmProduct.grdProduct.RowCount)))

        With clsEagle
            .增單位("pc", "piece", NONE)
            .增項目(.piUnitID, 0, "", "Steel plate", "SP-1", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            .增項目(.piUnitID, 0, "", "Gift box", "GB", False, NONE)
            .增產品(.piItemID, ORG, 0, "", False, NONE)
        End With
        frmMaterial = New frmMaterialQuery
        frmProduct = New frmProductQuery
        Dim sMaterial, sProduct As String
        Assert.Empty(MasterFormTests.fcnRun(frmMaterial, Sub()
                                                             frmMaterial.grdMaterial.TransferToVariable()
                                                             sMaterial = frmMaterial.grdMaterial.psItemNameNo
                                                         End Sub))
        Assert.Empty(MasterFormTests.fcnRun(frmProduct, Sub()
                                                            frmProduct.grdProduct.TransferToVariable()
                                                            sProduct = frmProduct.grdProduct.psItemNameNo
                                                        End Sub))
        Assert.Equal("Steel plate (SP-1)", sMaterial)
        Assert.Equal("Gift box (GB)", sProduct)
    End Sub

End Class
