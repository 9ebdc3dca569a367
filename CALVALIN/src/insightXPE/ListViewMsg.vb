' ListView message values for SendMessage; LVM_SETCOLUMNWIDTH is &H1000 + 30 = &H101E.
Imports CALVALIN.insightXPE.API
Namespace insightXPE
Public Class ListViewMsg
    Public Const LVM_FIRST As Integer = &H1000
    Public Const LVM_SETCOLUMNWIDTH As Integer = (LVM_FIRST + 30)
    Public Const LVSCW_AUTOSIZE_USEHEADER As Integer = -2
End Class
End Namespace
