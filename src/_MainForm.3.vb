Imports System.ComponentModel

Partial Public Class _MainForm
    Inherits BaseForm

#Region " Vars "
#End Region

End Class
