' Searches invoice batches by batch ID, invoice ID, invoice number, bill-to contact and a
' created-date range, and lists the matches in tflvwResults. The bill-to contact ends up in
' mintBillToContactID in one of two ways: a code typed into txtBillToCode is checked when the box
' loses focus, or a contact search dialog is opened from the link. Clicking search sends the
' current filters and the local UTC hour offset to the remote invoices service. Activating a
' result either opens a batch form in the MDI parent or, when ReturnForm is set, hands the batch
' ID back and closes with OK. Option Compare Text makes the string comparisons below, such as the
' contact type and sender name checks, ignore case.
Option Compare Text

Public Class frmInvoiceBatchSearch : Inherits PRILAVEX.frmTFBase

	'Constructor
	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		InitializeForm()
	End Sub

	Private Sub InitializeForm()
		'Initial things
		MyBase.TFInitializeForm()
		' Both created-date fields start with no value before the result columns are built.
		datCreatedDateFrom.Value = Nothing
		datCreatedDateTo.Value = Nothing

		SetupColumnHeaders()
	End Sub

	''' <summary>
	''' Set to "BillTo" only by the bill-to link click; the ContactID setter refuses any other
	''' value.
	''' </summary>
	Private mstrContactType As String

	''' <summary>
	''' Marks the form modified and loads the contact through BillToContactID. An unknown contact
	''' type throws before UpdateUI runs.
	''' </summary>
	Public WriteOnly Property ContactID() As Integer
		Set(ByVal Value As Integer)
			If mstrContactType = "BillTo" Then
				Modify()
				BillToContactID = Value
			Else
				Throw New Exception("Invalid contact type specified.")
			End If
			UpdateUI()
		End Set
	End Property


    Private mintBillToContactID As Integer
    Public Property BillToContactID() As Integer
        Get
            Return mintBillToContactID

        End Get
        Set(ByVal Value As Integer)
            ' Loads the contact by ID through the remoting helper. If no row comes back, the
            ' stored ID becomes 0 and both boxes are cleared. If the call throws, the error is
            ' shown and the previous ID is kept.
            Dim objContact As BridaLin.IContacts
            Dim dtblContact As DataTable = Nothing
            Dim bPopulating As Boolean

            Try
                objContact = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)
                dtblContact = objContact.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                ' Populating is raised while the text boxes are written so
                ' txtBillToCode_TextChanged does not treat the change as a user edit; Finally
                ' restores the earlier value.
                bPopulating = Populating
                Populating = True
                If dtblContact.Rows.Count = 0 Then
                    mintBillToContactID = 0
                Else
                    mintBillToContactID = Value
                End If

                If mintBillToContactID = 0 Then
                    txtBillToCode.Text = ""
                    txtBillToName.Text = ""
                Else
                    txtBillToCode.Text = CStr(dtblContact.Rows(0)("ContactCode"))
                    txtBillToName.Text = Nz(dtblContact.Rows(0)("ContactName"))
                End If

            Catch excep As Exception
                ShowErrorMsg(excep, False)
            Finally
                Populating = bPopulating
                If Not dtblContact Is Nothing Then dtblContact.Dispose()
            End Try
        End Set
    End Property

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Stretches the frame to the client width with equal left and right margins. For
            ' example, a client width of 800 with fraMain.Left 8 gives a frame width of 784. The
            ' search link stays 8 pixels from the frame's right edge.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientSize.Width - (fraMain.Left * 2)
                tflvwResults.Width = fraMain.Width - (tflvwResults.Left * 2)
                lnkSearch.Left = fraMain.Width - 8 - lnkSearch.Width

            End If

            ' Keeps the frame bottom 8 pixels above the client bottom and the list 8 pixels above
            ' the frame bottom. Any layout exception is swallowed.
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                fraMain.Height = Me.ClientSize.Height - fraMain.Top - 8
                tflvwResults.Height = fraMain.Height - 8 - tflvwResults.Top
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetupColumnHeaders()
        ' Add the column headings to the list view
        With tflvwResults
            ' Column keys match the field names of the InvoiceBatches table bound in
            ' lnkSearch_LinkClicked; the last argument is the column's format hint.
            .TFClear()
            .TFAddColumn("InvoiceBatchID", "Batch ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("FirstInvoiceID", "FIrst Inv ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("LastInvoiceID", "Last Inv ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("NumberOfInvoices", "Invoices", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("NumberOfLoadInvoices", "Freight Bills", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("FirstBillToContactName", "First BillTo", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedUserName", "Created By", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 130, HorizontalAlignment.Left, "TFDateTime")
        End With
    End Sub

    ''' <summary>
    ''' Cleared on Enter, set by user typing, and tested and cleared on Leave, so a lookup runs only
    ''' when the code was edited during that visit.
    ''' </summary>
    Private mbBillToCodeModified As Boolean
    Private Sub txtBillToCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.TextChanged
        If Not Populating Then mbBillToCodeModified = True

    End Sub

    Private Sub txtBillToCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Enter
        'If the user clicks on the bill to box, we don't know if they are going to change it.
        'Set the modified flag to false.  The modified flag should only be set to true inside
        'the changed event of the psuedo combo box.  The modified flag will be tested in the leave
        'event.
        mbBillToCodeModified = False

    End Sub

    Private Sub txtBillToCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave
        'Lets check it out if the bill to has been modified.
        Dim dtblContact As DataTable = Nothing
        Try
            If mbBillToCodeModified Then
                ' A blank code clears the contact through the setter.
                If Trim(txtBillToCode.Text) = "" Then
                    Me.BillToContactID = 0
                Else
                    ' This lookup by code uses SearchContextSubscriberID, while the
                    ' BillToContactID setter looks up by ID with SubscriberID.
                    dtblContact = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtBillToCode.Text).Tables(0)
                    If dtblContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' The field is set directly, which skips the setter's second lookup. Focus
                        ' returns to the box so the user can retype.
                        mintBillToContactID = 0
                        txtBillToCode.Text = ""
                        txtBillToName.Text = ""
                        txtBillToCode.Focus()
                    Else
                        ' Passing the found ID through the setter reloads the row and shows the
                        ' stored code and name.
                        Me.BillToContactID = CInt(dtblContact.Rows(0)("ContactID"))
                    End If
                End If
            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            ' The flag is cleared even after an error, so leaving the box again without typing
            ' does no lookup.
            mbBillToCodeModified = False
            If Not dtblContact Is Nothing Then dtblContact.Dispose()
        End Try
    End Sub

    Private Sub lnkGetBillToCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked
        Dim frmContactSearch As PRILAVEX.frmContactSearch = Nothing

        Try
            frmContactSearch = New PRILAVEX.frmContactSearch
            ' Only the bill-to link sets the contact type; the dialog gets this form as
            ' ReturnForm.
            If sender.name = "lnkGetBillToCode" Then
                mstrContactType = "BillTo"
                frmContactSearch.ContactType = "BillTo"
                frmContactSearch.ContactCode = txtBillToCode.Text
            End If

            frmContactSearch.ReturnForm = Me
            frmContactSearch.ShowDialog(pfrmMDIMain)

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            ' The dialog is disposed only after ShowDialog returns; UpdateUI then refreshes the
            ' form.
            If Not frmContactSearch Is Nothing Then frmContactSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearch.LinkClicked
        Dim dstResults As DataSet = Nothing

        Try
            ' Get hours difference between localtime and UTC
            Dim intUTCDiff As Integer = CInt(BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour))
            ' An empty batch ID or invoice ID box converts to 0, and with no contact chosen
            ' mintBillToContactID is 0. The dates go as their integer forms, along with the UTC
            ' hour offset.
            dstResults = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IInvoices,BridaLin")), BridaLin.IInvoices).GetInvoiceBatches(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(Me.tfdecInvoiceBatchID.Value), Me.chkReturnCharges.Checked, Me.chkReturnCosts.Checked, CInt(Me.tfdecInvoiceID.Value), Me.mintBillToContactID, Me.txtInvoiceNumber.Text, CInt(datCreatedDateFrom.IntValue), CInt(datCreatedDateTo.IntValue), intUTCDiff, pobjUser.UserName)

            ' InvoiceBatchID is passed as the key column; ItemActivate later reads the batch ID
            ' from the selected item's Tag.
            tflvwResults.SetDataTable(dstResults.Tables("InvoiceBatches"), New String() {"InvoiceBatchID"})
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not dstResults Is Nothing Then dstResults.Dispose()
        End Try
    End Sub

    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        Dim frmBatch As PRILAVEX.frmInvoiceBatch
        Dim intInvoiceBatchID As Integer

        Try
            ' With no selected item this throws, and the catch below shows the error.
            intInvoiceBatchID = CInt(Me.tflvwResults.SelectedItems(0).Tag)

            If Me.ReturnForm Is Nothing Then
                ' Don't return, just open a new invoice batch screen
                frmBatch = New frmInvoiceBatch
                frmBatch.InvoiceBatchID = intInvoiceBatchID
                frmBatch.MdiParent = pfrmMDIMain
                frmBatch.Show()
            Else
                ' Set the search screen return variables
                CObj(Me.ReturnForm).InvoiceBatchID = intInvoiceBatchID
                ' Modified is cleared before DialogResult is set, so ending the dialog does not
                ' count as unsaved changes.
                Me.Modified = False
                Me.DialogResult = DialogResult.OK
            End If


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

End Class
