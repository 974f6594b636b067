''' <summary>
''' All of this form's setup is in InitializeComponent.
''' </summary>
Friend Class FckEditor

End Class
