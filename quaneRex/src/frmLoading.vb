''' <summary>
''' Splash form that fades in by 0.03 opacity per Tick until fully opaque, then fades out and closes
''' at zero; loading applies translated labels and truncates long status text.
''' </summary>
Public Class frmLoading
    Dim increase As Boolean = True

    Private Sub Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        If increase = True Then
            Me.Opacity += 0.03
        Else
            Me.Opacity -= 0.03
        End If
        If Opacity = 1 Then increase = False
        If Opacity = 0 Then Me.Close()
    End Sub

    Private Sub frmloading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClsLanguages.SetLabels(Me)
        lblStatus.AutoEllipsis = True
    End Sub
End Class
