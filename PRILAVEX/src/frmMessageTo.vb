' Lets the user build a list of message recipients from contacts. On construction, contacts for
' the user's company are fetched from a remote contacts service into a list view. Recipients are
' added by activating a list item, or by typing a contact code and leaving the box or pressing
' Enter. Each code is resolved through the contacts and connectors services into a
' clsMessageRecipient, stored in a collection keyed by contact code, and the To box mirrors that
' collection. On OK each recipient is handed to the ReturnControl or ReturnForm, and the dialog
' closes with OK. Option Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports BridaLin

Partial Public Class frmMessageTo : Inherits frmTFBase

	''' <summary>
	''' Keyed by ContactCode, and Collection keys are case-insensitive, so one contact code can
	''' appear only once; AddRecipient relies on the duplicate-key error.
	''' </summary>
	Private mcolRecipients As New Collection ' of clsMessageRecipient
	''' <summary>
	''' When set, OK sends recipients to this control as a ctlTFBidRecipients instead of to
	''' ReturnForm.
	''' </summary>
	Private mobjReturnControl As Control

	Public Sub New()
		MyBase.New()

		InitializeComponent()

		' Runs after InitializeComponent because it fills tflvwContacts, which must already exist.
		InitializeForm()
	End Sub

	WriteOnly Property ReturnControl() As Control
		Set(ByVal Value As Control)
			mobjReturnControl = Value
		End Set
	End Property

	Private Sub InitializeForm()
		Try

			TFInitializeForm()
			DisplayContacts()

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	''' <summary>
	''' Joins the codes in collection order, for example ABC then XYZ gives "ABC; XYZ"; an empty
	''' collection leaves the box blank.
	''' </summary>
	Private Sub DisplayRecipientList()
		Dim objRecipient As clsMessageRecipient

		Try

			txtTo.Text = ""
			For Each objRecipient In mcolRecipients
				If txtTo.Text = "" Then
					txtTo.Text = objRecipient.ContactCode
				Else
					txtTo.Text &= "; " & objRecipient.ContactCode
				End If
			Next

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			objRecipient = Nothing
		End Try
	End Sub

	Public Property Recipients() As Collection
		Get
			Return mcolRecipients
		End Get
		Set(ByVal Value As Collection)
			' Adopts the caller's collection reference, so later additions also appear in it, then
			' refreshes the To box.
			mcolRecipients = Value

			DisplayRecipientList()
		End Set
	End Property

	Private Sub DisplayContacts()
		Dim objContacts As IContacts
		Dim objData As DataTable

		Try

			objContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

			' Only the first table of the result is used, and the list view is keyed on its
			' ContactID column.
			objData = objContacts.FindContacts(pRequestSettings, pobjUser.CompanyID, 0, "", "", "", "", "", "", "", "", "", 0, False, False, False, False, False, False, True, 0, 0, 0, "", False, False, "").Tables(0)
			With tflvwContacts
				SetupColumnHeaders() ' moved this up to set columns before data table is filled.
				.SetDataTable(objData, New String() {"ContactID"})
			End With

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' UpdateUI still runs when the fetch fails, leaving the form in a usable state.
			If Not objData Is Nothing Then objData.Dispose()
			UpdateUI()
		End Try
	End Sub

	Private Sub SetupColumnHeaders()
		With tflvwContacts

			.TFClear()
			.TFAddColumn("ContactCode", "Code", 70, HorizontalAlignment.Left, "")
			.TFAddColumn("TFConnector", "TFConnector", 70, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactName", "Name", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactStreet", "Street", 150, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactCity", "City", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactState", "State/Locale", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactZip", "Zip/Post", 80, HorizontalAlignment.Left, "")

		End With
	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			' Each axis is laid out only while the form is at least its minimum size on that axis.
			If ResizeFormWidth >= MinimumSize.Width Then
				' resize width
				tflvwContacts.Width = ClientRectangle.Width - (tflvwContacts.Left * 2)
				fraMessageRecipients.Width = tflvwContacts.Width
				txtTo.Width = fraMessageRecipients.Width - txtTo.Left - 8
				lnkCancel.Left = ClientRectangle.Width - lnkCancel.Width - 8
				lnkOk.Left = lnkCancel.Left - lnkOk.Width - 8
			End If

			If ResizeFormHeight >= MinimumSize.Height Then
				' resize height
				lnkOk.Top = ClientRectangle.Height - 8 - lnkOk.Height
				lnkCancel.Top = lnkOk.Top
				fraMessageRecipients.Top = (lnkOk.Top - fraMessageRecipients.Height) - 8
				tflvwContacts.Height = fraMessageRecipients.Top - 8 - tflvwContacts.Top
			End If

		Catch ex As Exception
		End Try
	End Sub

	Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.Leave
		Try
			Dim strContactCode As String

			strContactCode = txtContactCode.Text
			' An empty box is ignored, so tabbing through it adds nothing.
			If strContactCode = "" Then
			Else
				' Only attempt to add the recipient here if contact exists
				If Not tflvwContacts.FindItem(strContactCode, False) Then Throw New Exception("Contact code " & strContactCode & " does not appear to be a valid TFConnector contact.")

				' By this point we can safely add the recipient.
				AddRecipient(strContactCode)
			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	Private Sub AddRecipient(ByVal strContactCode As String)
		Dim objRecipient As clsMessageRecipient
		Dim objContacts As IContacts
		Dim objConnectors As ITFConnectors
		Dim dt As DataTable
		Dim dr As DataRow
		Dim strTFConnector As String
		Dim intContactID As Integer
		Dim strContactName As String

		Try

			' Two lookups: the contact by code supplies its connector, ID and name, and that
			' connector then supplies the company and subscriber IDs.
			objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
			objConnectors = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITFConnectors,BridaLin"))

			dt = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, strContactCode).Tables(0)
			If dt.Rows.Count = 0 Then Throw New Exception("Contact not found in underlying data table.")
			strTFConnector = CStr(dt.Rows(0)("TFConnector"))
			intContactID = CInt(dt.Rows(0)("ContactID"))
			strContactName = CStr(dt.Rows(0)("ContactName"))

			dt = objConnectors.GetTFConnector(pRequestSettings, strTFConnector).Tables(0)
			If dt.Rows.Count = 0 Then Throw New Exception("TFConnector not found in underlying data table.")
			dr = dt.Rows(0)

			objRecipient = New clsMessageRecipient
			objRecipient.ContactCode = strContactCode
			objRecipient.ContactName = strContactName
			objRecipient.ContactID = intContactID
			objRecipient.FenvaLixor = CStr(dr("TFConnector"))
			objRecipient.CompanyID = CInt(dr("CompanyID"))
			objRecipient.SubscriberID = CInt(dr("SubscriberID"))
			objRecipient.SubscriberUserName = ""
			objRecipient.SubscriberGroupID = 0

			Try
				' Add raises an error for an existing key; the empty Catch turns a repeat of the
				' same contact into a no-op.
				mcolRecipients.Add(objRecipient, objRecipient.ContactCode, Nothing, Nothing)
			Catch
			End Try

			DisplayRecipientList()

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			objRecipient = Nothing
			If Not dt Is Nothing Then dt.Dispose()
			dt = Nothing
			dr = Nothing
		End Try
	End Sub

	Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
		Dim objRecipient As clsMessageRecipient

		Try

			' With no recipients nothing is passed back, but the dialog still closes with OK.
			For Each objRecipient In mcolRecipients

				If Not mobjReturnControl Is Nothing Then
					' then will return to the calling form
					With CType(mobjReturnControl, ctlTFBidRecipients)
						.AddRecipient("CONNECT!", objRecipient.ContactID, 0, "", objRecipient.ContactCode, objRecipient.ContactName, "", "", "")
					End With
				Else
					With ReturnForm
						.AddRecipient("CONNECT!", objRecipient.ContactID, 0, "", objRecipient.ContactCode, objRecipient.ContactName, "", "", "")
					End With
				End If
			Next

			' Setting DialogResult closes the form when it is shown modally.
			DialogResult = Windows.Forms.DialogResult.OK

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		' Cleared before the base handler runs, so the base closing logic sees the form as
		' unmodified.
		Modified = False
		MyBase.OnClosing(e)
	End Sub

	Private Sub tflvwContacts_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwContacts.ItemActivate
		' Ignored unless exactly one item is selected; the item's Text is its first column, the
		' contact code.
		If tflvwContacts.SelectedItems.Count = 1 Then
			AddRecipient(tflvwContacts.SelectedItems(0).Text)
		End If
	End Sub

	Private Sub txtContactCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContactCode.KeyPress
		' Enter is consumed so it is not handled further as a key press, and it runs the same
		' validation and add as leaving the box.
		If e.KeyChar = Chr(13) Then
			e.Handled = True
			txtContactCode_Leave(Nothing, Nothing)
		End If
	End Sub
End Class
