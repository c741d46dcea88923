''' <summary>
''' On Reset, hides this form and asks frmMain's shared service to reset operations asynchronously
''' with a fixed Id and SeqNo, showing any exception from the call.
''' </summary>
Public Class frmRecovery

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Me.Hide()
        Dim resetParam As New WebReference1.ResetRequestType
        With resetParam
            .Id = "Error Recovery"
            .SeqNo = "00000000"
        End With

        Try
            frmMain.clsLantaFenService.ResetOperationAsync(resetParam)
        Catch ex As Exception
            MsgBox(" Exception:" & ex.ToString & vbCrLf)
        End Try
    End Sub
End Class
