<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaymentTerms
    Inherits PRILAVEX.frmTFBase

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
        Me.tflvwPaymentTerms = New PRILAVEX.ctlTFListview
        Me.panPaymentTerms = New System.Windows.Forms.Panel
        Me.tfdecNumberOfDays = New PRILAVEX.ctlTFDecimal
        Me.lblNumberOfDays = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtPaymentTermsDescription = New PRILAVEX.ctlTFTextBox
        Me.panPaymentTerms.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwPaymentTerms
        '
        Me.tflvwPaymentTerms.CanSort = True
        Me.tflvwPaymentTerms.CheckedColumnName = Nothing
        Me.tflvwPaymentTerms.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPaymentTerms.FullRowSelect = True
        Me.tflvwPaymentTerms.HideSelection = False
        Me.tflvwPaymentTerms.Location = New System.Drawing.Point(5, 5)
        Me.tflvwPaymentTerms.MultiSelect = False
        Me.tflvwPaymentTerms.Name = "tflvwPaymentTerms"
        Me.tflvwPaymentTerms.Size = New System.Drawing.Size(344, 200)
        Me.tflvwPaymentTerms.TabIndex = 10
        Me.tflvwPaymentTerms.TFDefaultColumnWidths = ""
        Me.tflvwPaymentTerms.UseCompatibleStateImageBehavior = False
        Me.tflvwPaymentTerms.View = System.Windows.Forms.View.Details
        '
        'panPaymentTerms
        '
        Me.panPaymentTerms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPaymentTerms.Controls.Add(Me.tfdecNumberOfDays)
        Me.panPaymentTerms.Controls.Add(Me.lblNumberOfDays)
        Me.panPaymentTerms.Controls.Add(Me.lblDescription)
        Me.panPaymentTerms.Controls.Add(Me.txtPaymentTermsDescription)
        Me.panPaymentTerms.Location = New System.Drawing.Point(5, 211)
        Me.panPaymentTerms.Name = "panPaymentTerms"
        Me.panPaymentTerms.Size = New System.Drawing.Size(344, 30)
        Me.panPaymentTerms.TabIndex = 11
        '
        'tfdecNumberOfDays
        '
        Me.tfdecNumberOfDays.AlwaysReadOnly = False
        Me.tfdecNumberOfDays.ClearOnZero = False
        Me.tfdecNumberOfDays.DecimalCharacter = "."
        Me.tfdecNumberOfDays.Location = New System.Drawing.Point(260, 4)
        Me.tfdecNumberOfDays.Name = "tfdecNumberOfDays"
        Me.tfdecNumberOfDays.NumberOfDecimals = 0
        Me.tfdecNumberOfDays.Size = New System.Drawing.Size(74, 20)
        Me.tfdecNumberOfDays.TabIndex = 10
        Me.tfdecNumberOfDays.Text = "0"
        Me.tfdecNumberOfDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecNumberOfDays.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblNumberOfDays
        '
        Me.lblNumberOfDays.AutoSize = True
        Me.lblNumberOfDays.Location = New System.Drawing.Point(225, 4)
        Me.lblNumberOfDays.Name = "lblNumberOfDays"
        Me.lblNumberOfDays.Size = New System.Drawing.Size(34, 13)
        Me.lblNumberOfDays.TabIndex = 0
        Me.lblNumberOfDays.Text = "Days:"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(4, 4)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(63, 13)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "Description:"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPaymentTermsDescription
        '
        Me.txtPaymentTermsDescription.AlwaysReadOnly = False
        Me.txtPaymentTermsDescription.Location = New System.Drawing.Point(70, 4)
        Me.txtPaymentTermsDescription.Name = "txtPaymentTermsDescription"
        Me.txtPaymentTermsDescription.Size = New System.Drawing.Size(148, 20)
        Me.txtPaymentTermsDescription.TabIndex = 7
        '
        'frmPaymentTerms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 246)
        Me.Controls.Add(Me.tflvwPaymentTerms)
        Me.Controls.Add(Me.panPaymentTerms)
        Me.Name = "frmPaymentTerms"
        Me.Text = "Payment Terms"
        Me.panPaymentTerms.ResumeLayout(False)
        Me.panPaymentTerms.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tflvwPaymentTerms As PRILAVEX.ctlTFListview
    Friend WithEvents panPaymentTerms As System.Windows.Forms.Panel
    Friend WithEvents lblNumberOfDays As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtPaymentTermsDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecNumberOfDays As PRILAVEX.ctlTFDecimal
End Class
