''' <summary>
''' Notice shown by Form1_Load when existo_en_MAC_ANU finds this machine in mac_anulada; start-up
''' goes on after it closes.
''' </summary>
Public Class mac_Anu

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
