Imports EagleControlLibrary.FieldComboBox
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary.clsNumbers
Imports NebulaClassLibrary.clsErrorLogging
Imports NebulaClassLibrary.clsSystem
Partial Public Class frmPurchaseOrder
    Inherits System.Windows.Forms.Form

End Class
