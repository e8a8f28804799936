' A dialog edits the validity dates of one routing guide row. The caller passes the row to
' SetRoutingGuideDataRow, which loads its integer date columns into two date controls. The OK link
' then checks both dates and writes the date and integer columns back into that same row before
' closing with OK. Cancel closes without writing anything.
Option Compare Text

Imports PRILAVEX.basErrorHandler

Public Class frmRoutingGuide
    Inherits PRILAVEX.frmTFBase

#Region " Private Declarations"
    Private mobjDRRoutingGuide As DataRow
#End Region


#Region " Public Interface"

#Region " Constructors"

    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

#End Region

#Region " Public Methods"

    Public Overloads Sub SetRoutingGuideDataRow(ByRef objDR As DataRow)
        Try
            Dim DR As DataRow
            ' The row is kept by reference, so the OK handler's writes change the caller's row
            ' directly.
            mobjDRRoutingGuide = objDR

            DR = mobjDRRoutingGuide
            With Me
                .datValidFromDate.IntValue = DR("ValidFromDateInt")
                .datValidToDate.IntValue = DR("ValidToDateInt")
            End With
            ' Cleared after loading so the loaded values count as the unchanged starting state.
            Me.Modified = False

        Catch ex As Exception
            Throw ex
        Finally

            Me.UpdateUI()

        End Try

    End Sub

#End Region

#End Region

#Region " Private Methods"
    Private Sub InitializeForm()
        MyBase.TFInitializeForm()
    End Sub
#End Region

#Region " Private Controls Events Handlers"

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.Modified = False
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            ' A missing date throws to the catch below, which shows the message; the row stays
            ' untouched and the dialog stays open.
            If Me.datValidFromDate.Value = Nothing Then Throw New Exception("Please enter starting date of range.")
            If Me.datValidToDate.Value = Nothing Then Throw New Exception("Please enter ending date of range.")
            mobjDRRoutingGuide("ValidFromDate") = Me.datValidFromDate.Value
            mobjDRRoutingGuide("ValidFromDateInt") = Me.datValidFromDate.IntValue
            mobjDRRoutingGuide("ValidToDate") = Me.datValidToDate.Value
            mobjDRRoutingGuide("ValidToDateInt") = Me.datValidToDate.IntValue
            Me.Modified = False
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

#End Region


End Class
