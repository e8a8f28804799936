' Edits one contact item held in a DataRow through a dialog form. The constructor fills the
' freight class and package type lists. The caller then passes the row to SetContactItemDataRow,
' which loads its columns into the controls and clears the modified flag. The Ok link validates
' the code and description, writes every field back into that same row and closes with OK. Cancel
' closes without touching the row, and Ok is enabled only while the form reports changes.
Option Compare Text

Public Class frmContactItem

	''' <summary>
	''' Holds the caller's own row by reference, so Ok writes straight into it;
	''' SetContactItemDataRow must be called before Ok is clicked.
	''' </summary>
	Private mobjDRContactItem As DataRow

	Public Sub New()
		' This call is required by the designer.
		InitializeComponent()

		InitializeForm()
	End Sub

	Public Sub SetContactItemDataRow(ByVal objDRContactItem As DataRow)
		Dim objComboItem As ComboItem

		Try
			mobjDRContactItem = objDRContactItem
			With mobjDRContactItem
				Dim blnFound As Boolean = False
				' Freight class is matched by numeric value, so a stored 70 selects an item whose
				' value is "70.0"; a null or non-numeric column matches nothing and leaves the
				' combo text blank.
				For Each objComboItem In Me.cboFreightClass.Items
					If IsNumeric(objComboItem.Value) And IsNumeric(Nz(.Item("FreightClass"))) Then
						If CType(objComboItem.Value, Decimal) = CType(.Item("FreightClass"), Decimal) Then
							blnFound = True
							cboFreightClass.SelectedItem = objComboItem
							Exit For
						End If
					End If
				Next
				If Not blnFound Then cboFreightClass.Text = ""

				txtItemCode.Text = Nz(.Item("ItemCode"))
				txtItemDescription.Text = Nz(.Item("ItemDescription"))
				tfdecActualPieceWeight.Value = Nz(.Item("ActualPieceWeight"), 0)
				chkIsStackable.Checked = Nz(.Item("IsStackable"), False)
				chkIsHazMat.Checked = Nz(.Item("IsHazMat"), False)
				cboPackageType.Text = Nz(.Item("PackageType"))
				tfdecLength.Value = Nz(.Item("Length"), 0)
				tfdecWidth.Value = Nz(.Item("Width"), 0)
				tfdecHeight.Value = Nz(.Item("Height"), 0)
			End With
		Catch objExcept As Exception
			ShowErrorMsg(objExcept, False)
		Finally
			objComboItem = Nothing
			' Cleared after loading so that Ok, enabled only while Modified is True, starts
			' disabled whatever loading the controls did.
			Me.Modified = False
			Me.UpdateUI()
		End Try
	End Sub

	Private Sub InitializeForm()
		Try

			Call TFInitializeForm()

			Dim objList As ArrayList
			Dim i As Integer

			'Populate freight class combo
			Call PopulateFreightClassCombo(Me.cboFreightClass)

			'Populate Package Types
			objList = BridaLin.ClientObjects.clsDataFunctions.GetPackageTypes

			With Me.cboPackageType
				.Items.Clear()
				For i = 0 To objList.Count - 1
					.Items.Add(objList(i).ToString)
				Next
			End With

		Catch objExcept As Exception
			ShowErrorMsg(objExcept, False)
		Finally
			Me.Modified = False
			Me.UpdateUI()
		End Try
	End Sub

	Public Overrides Sub UpdateUI()
		MyBase.UpdateUI()

		With Me
			'Control availability on form
			lnkOk.Enabled = .Modified
		End With
	End Sub

	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		' PURPOSE: Exit the Form Saving no changes
		Me.Modified = False
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
		Try
			'Validate and copy to objDRContactItem...

			With mobjDRContactItem
				' A failed check throws to the catch below, which shows the message; DialogResult
				' is never set, so the dialog stays open with the row only partly written at most.
				If Trim(txtItemCode.Text) = "" Then Throw New Exception("Please specify item code.")
				If Trim(txtItemDescription.Text) = "" Then Throw New Exception("Please specify item description.")
				.Item("ItemCode") = Trim(txtItemCode.Text)
				.Item("ItemDescription") = Trim(txtItemDescription.Text)

				'Freight Class
				If cboFreightClass.Text = "" Then
					.Item("FreightClass") = System.DBNull.Value
				Else
					.Item("FreightClass") = cboFreightClass.Text
				End If
				.Item("ActualPieceWeight") = tfdecActualPieceWeight.Value
				.Item("IsStackable") = chkIsStackable.Checked
				.Item("IsHazMat") = chkIsHazMat.Checked
				.Item("PackageType") = cboPackageType.Text
				.Item("Length") = tfdecLength.Value
				.Item("Width") = tfdecWidth.Value
				.Item("Height") = tfdecHeight.Value

			End With

			Me.Modified = False
			Me.DialogResult = Windows.Forms.DialogResult.OK

		Catch objExcept As Exception
			Call ShowErrorMsg(objExcept, False)
		End Try
	End Sub
End Class
