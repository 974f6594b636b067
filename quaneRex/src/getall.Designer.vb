<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class getall
    Inherits Telerik.WinControls.UI.RadForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblLangNo = New System.Windows.Forms.Label()
        Me.txtLangNo = New System.Windows.Forms.TextBox()
        Me.btnLoadControls = New Telerik.WinControls.UI.RadButton()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.lstResults = New System.Windows.Forms.ListBox()
        CType(Me.btnLoadControls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Location = New System.Drawing.Point(12, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(460, 26)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Load Controls - Languages"
        '
        'lblLangNo
        '
        Me.lblLangNo.AutoSize = True
        Me.lblLangNo.Location = New System.Drawing.Point(14, 47)
        Me.lblLangNo.Name = "lblLangNo"
        Me.lblLangNo.Size = New System.Drawing.Size(95, 13)
        Me.lblLangNo.TabIndex = 1
        Me.lblLangNo.Text = "Language Number"
        '
        'txtLangNo
        '
        Me.txtLangNo.Location = New System.Drawing.Point(130, 44)
        Me.txtLangNo.Name = "txtLangNo"
        Me.txtLangNo.Size = New System.Drawing.Size(60, 20)
        Me.txtLangNo.TabIndex = 2
        '
        'btnLoadControls
        '
        Me.btnLoadControls.Location = New System.Drawing.Point(205, 43)
        Me.btnLoadControls.Name = "btnLoadControls"
        Me.btnLoadControls.Size = New System.Drawing.Size(130, 22)
        Me.btnLoadControls.TabIndex = 3
        Me.btnLoadControls.Text = "Load Controls"
        '
        'lblResults
        '
        Me.lblResults.AutoSize = True
        Me.lblResults.Location = New System.Drawing.Point(14, 75)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(140, 13)
        Me.lblResults.TabIndex = 4
        Me.lblResults.Text = "Rows added for each form"
        '
        'lstResults
        '
        Me.lstResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstResults.FormattingEnabled = True
        Me.lstResults.Location = New System.Drawing.Point(14, 93)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.Size = New System.Drawing.Size(458, 355)
        Me.lstResults.TabIndex = 5
        '
        'getall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 462)
        Me.Controls.Add(Me.lstResults)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.btnLoadControls)
        Me.Controls.Add(Me.txtLangNo)
        Me.Controls.Add(Me.lblLangNo)
        Me.Controls.Add(Me.Label13)
        Me.Name = "getall"
        Me.Text = "Load Controls - Languages"
        CType(Me.btnLoadControls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblLangNo As System.Windows.Forms.Label
    Friend WithEvents txtLangNo As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadControls As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents lstResults As System.Windows.Forms.ListBox
End Class
