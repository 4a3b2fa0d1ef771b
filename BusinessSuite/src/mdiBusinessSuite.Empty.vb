Option Strict Off
Option Explicit On
Partial Public Class mdiBusinessSuite
	Inherits System.Windows.Forms.Form
	
End Class
