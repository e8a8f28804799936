' A TextBox for a contact name that either keeps or throws away the user's typing when focus
' leaves, depending on NameIsReadOnly. Pressing Enter after an edit opens a contact search dialog
' seeded with the trimmed text. While the box has focus, it clears the parent form's accept button
' so that Enter reaches the box, and it puts the saved button back on Leave. ParentForm must be
' assigned before any focus or key event, because these handlers dereference it.
Option Compare Text

Public Class ctlTFContactName
	Inherits TextBox

	'== class module variables ======================================================================
	Private mstrValue As String
	Private mbTextChanged As Boolean
	Private mfrmParentForm As frmTFBase
	Private mctlAcceptButton As System.Windows.Forms.Control
	Private mstrContactType As String
	Private mbNameIsReadOnly As Boolean


	Public Property ParentForm As frmTFBase
		Get
			Return mfrmParentForm
		End Get
		Set(ByVal Value As frmTFBase)
			mfrmParentForm = Value
			' The form's accept button is captured once, when the parent is assigned. Enter and
			' Leave use this saved copy to clear and restore it.
			mctlAcceptButton = mfrmParentForm.AcceptButton
		End Set
	End Property

	Public Overrides Property Text As String
		Get
			Return MyBase.Text
		End Get
		Set(ByVal Value As String)
			MyBase.Text = Value
			' Setting Text through this property also records it as the committed value that Leave
			' restores when the name is read-only.
			mstrValue = Value
		End Set
	End Property

	'== class module constructors ====================================================================
	Public Sub New()
		MyBase.BackColor = Color.MediumAquamarine
		' The box is read-only by default, so typed text is discarded on Leave unless
		' NameIsReadOnly is set to False.
		mbNameIsReadOnly = True
		mstrContactType = ""
	End Sub

	Public Property ContactType As String
		Get
			Return mstrContactType
		End Get
		Set(ByVal Value As String)
			mstrContactType = Value
		End Set
	End Property

	Public Property NameIsReadOnly As Boolean
		Get
			Return mbNameIsReadOnly
		End Get
		Set(ByVal Value As Boolean)
			mbNameIsReadOnly = Value
		End Set
	End Property
	'== class method modules ========================================================================
	Private Sub ctlTFContactName_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Enter
		'-- when this control gets the focus, select the
		'   text in the control for editing

		ParentForm.AcceptButton = Nothing
		' Resetting the flag here means only edits made during this focus session can trigger the
		' search in KeyPress.
		mbTextChanged = False
		MyBase.SelectionStart = 0
		MyBase.SelectionLength = MyBase.Text.Length

	End Sub

	Private Sub ctlTFContactName_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Dim frmSearch As frmContactSearch = Nothing

		Try
			'-- if the user presses the enter key and the text was changed
			If eventArgs.KeyChar = Chr(Keys.Enter) AndAlso _
				mbTextChanged = True And MyBase.Text.Trim() <> "" Then

				frmSearch = New frmContactSearch
				frmSearch.txtName.Text = MyBase.Text.Trim()
				frmSearch.Search()
				frmSearch.ReturnForm = ParentForm
				frmSearch.ShowDialog(ParentForm)
				' After the dialog closes, focus moves to the captured accept button, which
				' triggers Leave and restores that button on the form.
				If mctlAcceptButton IsNot Nothing Then mctlAcceptButton.Focus()
			End If
		Catch eventExceptione As Exception
			basErrorHandler.ShowErrorMsg(eventExceptione, False)
		Finally
			If frmSearch IsNot Nothing Then
				frmSearch.Dispose()
			End If
			' This runs after every key press, whether or not a search took place.
			mfrmParentForm.UpdateUI()
		End Try

	End Sub

	Private Sub ctlTFContactName_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Leave
		If mbNameIsReadOnly Then
			' When read-only, typing is undone. For example, typing "Smi" over "Smith" and tabbing
			' away puts "Smith" back.
			MyBase.Text = mstrValue
		Else
			mstrValue = MyBase.Text
		End If
		mbTextChanged = False
		mfrmParentForm.AcceptButton = mctlAcceptButton
	End Sub

	Private Sub ctlTFContactName_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.TextChanged
		mbTextChanged = True
	End Sub

	Private Sub ctlTFContactName_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		'-- Shortcut to use last stops' information
		If eventArgs.KeyValue = Keys.Oem5 AndAlso TypeOf ParentForm Is frmLoadStop Then
			' A value of "P" selects the most recent origin, and any other value selects the most
			' recent destination. SuppressKeyPress keeps the shortcut key's character out of the
			' text.
			If CType(ParentForm, frmLoadStop).PickupOrDropoff = "P" Then
				If pobjMostRecentOrigin IsNot Nothing Then
					CType(ParentForm, frmLoadStop).SetRecentStop(pobjMostRecentOrigin)
					eventArgs.SuppressKeyPress = True
				End If
			Else
				If pobjMostRecentDestination IsNot Nothing Then
					CType(ParentForm, frmLoadStop).SetRecentStop(pobjMostRecentDestination)
					eventArgs.SuppressKeyPress = True
				End If
			End If
		End If
	End Sub
End Class
