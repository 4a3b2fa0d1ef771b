Partial Class clsMDIClass

    Private components As System.ComponentModel.IContainer

End Class
