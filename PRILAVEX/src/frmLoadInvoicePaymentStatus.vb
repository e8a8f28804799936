' A form for viewing and changing the payment status of one load invoice. The constructor fills
' the status and reason combo boxes from the remote lookup service. Setting LoadInvoiceID then
' fetches that invoice and preselects its current status, reason and description, so it must be
' set after construction. The OK link checks the choice, sends the update through the remote
' load-invoice service and closes with OK, while Cancel closes without sending anything.
Option Compare Text

Public Class frmLoadInvoicePaymentStatus
    Inherits frmTFBase


    ''' <summary>
    ''' Assigned only once the invoice is found, so after a failed lookup it keeps its earlier
    ''' value, which is 0 if none was set, and the OK link sends whatever it holds.
    ''' </summary>
    Private mintLoadInvoiceID As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        InitializeForm()
    End Sub

    ''' <summary>
    ''' Any failure is shown by ShowErrorMsg and not rethrown, so a combo box may be left empty or
    ''' only partly filled.
    ''' </summary>
    Private Sub InitializeForm()

        Dim objLookups As BridaLin.ILookups
        Dim objDatatable As DataTable
        Dim objDatarow As DataRow

        Try

            TFInitializeForm()

            'Load Payment Statuses
            objLookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)
            objDatatable = objLookups.GetPaymentStatuses(pRequestSettings).Tables(0)
            With cboPaymentStatus
                .Items.Clear()
                For Each objDatarow In objDatatable.Rows
                    .Items.Add(New ComboItem(CType(objDatarow("PaymentStatus"), String), CType(objDatarow("PaymentStatusID"), Integer)))
                Next
            End With

            'Load Payment Status Reasons
            objDatatable = objLookups.GetPaymentStatusReasons(pRequestSettings).Tables(0)
            With cboPaymentStatusReason
                .Items.Clear()
                ' The blank entry with ID 0 matches an invoice with no reason, because Nz maps
                ' null to 0. The OK link reads ID 0 as no reason chosen.
                .Items.Add(New ComboItem("", 0))
                For Each objDatarow In objDatatable.Rows
                    .Items.Add(New ComboItem(CType(objDatarow("PaymentStatusReason"), String), CType(objDatarow("PaymentStatusReasonID"), Integer)))
                Next
            End With


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' The setter works as a loader: it fetches the invoice with the given ID and shows its stored
    ''' values, or shows an error if no row comes back.
    ''' </summary>
    Public Property LoadInvoiceID() As Integer
        Get
            Return mintLoadInvoiceID
        End Get
        Set(ByVal Value As Integer)

            Dim objData As DataSet = Nothing
            Dim objItem As ComboItem

            Try
                Dim objLoadInvoices As BridaLin.ILoadInvoices = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices)
                objData = objLoadInvoices.GetLoadInvoice(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Value)
                If objData.Tables(0).Rows.Count = 0 Then
                    Throw New Exception("Load Invoice ID " & Value.ToString & " not found.")
                Else
                    mintLoadInvoiceID = Value
                    For Each objItem In cboPaymentStatus.Items
                        ' If no item's ID matches, the earlier selection is left as it is rather
                        ' than cleared.
                        If objItem.ID = Nz(objData.Tables(0).Rows(0).Item("PaymentStatusID"), 0) Then
                            cboPaymentStatus.SelectedItem = objItem
                            Exit For
                        End If
                    Next
                    For Each objItem In cboPaymentStatusReason.Items
                        If objItem.ID = Nz(objData.Tables(0).Rows(0).Item("PaymentStatusReasonID"), 0) Then
                            cboPaymentStatusReason.SelectedItem = objItem
                            Exit For
                        End If
                    Next
                    txtPaymentStatusReasonDescription.Text = objData.Tables(0).Rows(0).Item("PaymentStatusReasonDescription").ToString

                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If objData IsNot Nothing Then
                    objData.Dispose()
                End If
                ' UpdateUI sits in Finally, so the form refreshes even when the fetch fails.
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' DialogResult is set and nothing is sent to the service.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Modified = False
        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Dim objLoadInvoices As BridaLin.ILoadInvoices
        Dim intPaymentStatusReasonID As Integer

        Try

            objLoadInvoices = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices)

            If cboPaymentStatus.SelectedItem Is Nothing Then
                Throw New Exception("Please select a payment status.")
            Else

                ' Status ID 1 needs no reason. For example, status 1 with a reason selected is
                ' still sent with reason 0, while status 2 with the blank reason stops with a
                ' message.
                If CType(cboPaymentStatus.SelectedItem, ComboItem).ID = 1 Then

                    intPaymentStatusReasonID = 0

                Else

                    If cboPaymentStatusReason.SelectedItem Is Nothing Then
                        intPaymentStatusReasonID = 0
                    Else
                        intPaymentStatusReasonID = CType(cboPaymentStatusReason.SelectedItem, ComboItem).ID
                    End If

                    If intPaymentStatusReasonID = 0 Then
                        Throw New Exception("Please select a payment status reason.")
                    End If

                End If

            End If

            ' The update passes pobjUser.SubscriberID, whereas the load in the LoadInvoiceID
            ' setter uses SearchContextSubscriberID.
            objLoadInvoices.UpdateLoadInvoicePaymentStatus(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadInvoiceID, _
                CInt(cboPaymentStatus.SelectedItem.ID), intPaymentStatusReasonID, txtPaymentStatusReasonDescription.Text, pobjUser.UserName)

            Modified = False
            ' DialogResult is set only after the update call returns, so any exception leaves the
            ' form open for another try.
            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub


End Class
