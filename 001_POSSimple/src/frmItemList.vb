' Shows items in a grid and passes a chosen row to the main form. A double-click copies the row's
' number, name and amount into frmMain's entry fields. getItemsClass finds a row by the number in
' column 0.
Option Explicit On 

Public Class frmItemList

    Private Sub frmItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub dgItemList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItemList.CellContentClick

    End Sub

    Private Sub dgItemList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItemList.CellDoubleClick
        ' Clicks on the header row have RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Return
        frmMain.txtNumber.Text = dgItemList.Item(0, e.RowIndex).Value
        frmMain.lblName.Text = dgItemList.Item(1, e.RowIndex).Value
        frmMain.txtAmount.Text = dgItemList.Item(2, e.RowIndex).Value
        ' Focus moves to the count box so the quantity can be typed next.
        frmMain.txtCount.Focus()

    End Sub


    Public Function getItemsClass(ByVal id As Integer) As ItemsClass
        Dim res As New ItemsClass
        For i As Integer = 0 To dgItemList.RowCount - 1
            If dgItemList.Item(0, i).Value = id Then
                res.itemNum = id
                res.itemName = dgItemList.Item(1, i).Value
                res.itemAmount = dgItemList.Item(2, i).Value
                Return res
            End If
        Next
        ' No row matched, so itemNum -1 marks the result as not found while the other fields keep
        ' their defaults.
        res.itemNum = -1
        Return res
    End Function

End Class

Public Class ItemsClass
    Public itemNum As Integer
    Public itemName As String
    Public itemAmount As Double

End Class
