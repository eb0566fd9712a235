''' <summary>
''' Exit confirmation: Yes ends the whole program with End, while No re-enables Form1 and closes
''' only this dialog.
''' </summary>
Public Class Form4
#Region "はい"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub
#End Region
#Region "いいえ"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Enabled = True
        Me.Close()
    End Sub
#End Region
End Class
