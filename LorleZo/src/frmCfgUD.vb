''' <summary>
''' Selection changes in lvK1Data reach an empty handler, so selecting an item triggers no action
''' here.
''' </summary>
Public Class frmCfgUD

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvK1Data.SelectedIndexChanged

    End Sub
End Class
