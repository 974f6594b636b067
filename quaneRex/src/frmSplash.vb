''' <summary>
''' Borderless topmost splash that frmStartup writes progress text into; Load turns on ellipsis so
''' long text is cut. Tick steps Opacity by 0.03 up to 1, then back down, closing at 0.
''' </summary>
Public Class frmSplash

    Dim increase As Boolean = True
    Private Sub Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        If increase Then
            Opacity += 0.03
        Else
            Opacity -= 0.03
        End If

        If Opacity = 1 Then increase = False

        If Opacity = 0 Then

            Me.Close()
        End If

    End Sub

    Private Sub frmSplash_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        lblSplash.AutoEllipsis = True
    End Sub
End Class
