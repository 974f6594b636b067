Public Class frmLoading
    ''' <summary>
    ''' Direction flag for the opacity ramp: True while fading in, False while fading out.
    ''' </summary>
    Dim increase As Boolean = True

    Private Sub Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        If increase Then
            Me.Opacity = Me.Opacity + 0.03
        Else
            Me.Opacity = Me.Opacity - 0.03
        End If

        ' Form.Opacity clamps to 0–1, so an overshooting step lands exactly on 1 and flips the
        ' ramp to fading out.
        If Me.Opacity = 1 Then
            increase = False
        End If

        ' The same clamping stops the fade-out at exactly 0, which closes the form.
        If Me.Opacity = 0 Then
            Me.Close()
        End If
    End Sub
    Private Sub frmloading_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        My.Forms.ClsLanguages.SetLabels(Me)
        lblStatus.AutoEllipsis = True
    End Sub
End Class
