''' <summary>The access levels a user has in a module (0 none, up to 5 full), as 取用戶權限_… return them.</summary>
Public Enum FormAuthority As Byte
    Read = 1
End Enum

''' <summary>A combo box of user access levels; clsMDIClass gives it help tips like the other input boxes.</summary>
Public Class UserLevelComboBox
    Inherits ComboBox
End Class
