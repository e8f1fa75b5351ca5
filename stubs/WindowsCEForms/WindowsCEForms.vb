' Stand-in for Microsoft.WindowsCE.Forms, which exists only on Windows Mobile devices. It keeps the
' window message members that AutoFile sends to its combo boxes and answers them from the desktop
' control itself.
Imports System.Windows.Forms

Public Structure Message
    Public HWnd As IntPtr
    Public Msg As Integer
    Public WParam As IntPtr
    Public LParam As IntPtr
    Public Result As IntPtr

    Public Shared Function Create(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wparam As IntPtr, ByVal lparam As IntPtr) As Message
        Dim m As New Message
        m.HWnd = hWnd
        m.Msg = msg
        m.WParam = wparam
        m.LParam = lparam
        Return m
    End Function
End Structure

Public Class MessageWindow
    Private Const CB_GETDROPPEDSTATE As Integer = &H157

    ' Only the combo box's "is the list dropped down" query is answered; any other message gets 0.
    Public Shared Sub SendMessage(ByRef m As Message)
        m.Result = IntPtr.Zero
        Dim combo As ComboBox = TryCast(Control.FromHandle(m.HWnd), ComboBox)
        If m.Msg = CB_GETDROPPEDSTATE AndAlso combo IsNot Nothing AndAlso combo.DroppedDown Then
            m.Result = New IntPtr(1)
        End If
    End Sub
End Class
