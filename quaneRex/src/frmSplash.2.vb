''' <summary>
''' Fades the splash form: each Tick call raises Opacity by 0.03 until it reads exactly 1, then
''' lowers it by 0.03, and closes the form when it reads exactly 0. Load turns on ellipsis for the
''' label.
''' </summary>
Public Class frmSplash
    Private increase As Boolean = True
    Private Sub Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If increase = True Then
            Me.Opacity = Me.Opacity + 0.03
        Else
            Me.Opacity = Me.Opacity - 0.03
        End If

        If Me.Opacity = 1 Then
            increase = False
        End If

        If Me.Opacity = 0 Then
            Me.Close()
        End If
    End Sub

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblSplash.AutoEllipsis = True
    End Sub
End Class
