''' <summary>
''' Progress window that frmMain shows modeless during a search or edit run. The cancel button only
''' raises gblnCancelFlg; frmMain checks it between files and asks before it stops.
''' </summary>
Public Class frmWait

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '処理中断要求
        gblnCancelFlg = True
    End Sub

End Class
