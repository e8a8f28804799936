' Shows one received message whose payload carries load data, and turns that payload into a new
' load on request. Setting MessageID fetches the message through the remoting message server,
' fills the From and To boxes, and parses the payload XML into a DataSet that the form keeps.
' Clicking the acknowledge link opens a new load form, copies the payload rows into that form's
' DataSet by matching table and column names, then hides this form and shows the load. The kept
' payload DataSet is disposed when the form closes. Option Compare Text makes the string
' comparisons here, such as column and type names, case-insensitive.
Option Compare Text

Public Class frmMessageReaderLoadShipmentRequest
	Inherits frmTFBase

#Region "Declarations"

	Private mintMessageID As Integer
	Private mintMessageReferenceID As Integer
	Private mintOriginCompanyID As Integer
	Private mintOriginSubscriberID As Integer
	Private mstrOriginUserName As String
	''' <summary>
	''' Created by RefreshMessage, read by the acknowledge handler and disposed in OnClosed.
	''' </summary>
	Private mobjDSPayload As DataSet

#End Region


#Region "Form Event Handlers"

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitializeForm()
	End Sub

	Private Sub InitializeForm()

		Try
			TFInitializeForm()

			' Interim sender text; RefreshMessage overwrites it with the origin company,
			' subscriber and user names.
			Me.txtFrom.Text = pobjUser.DefaultTFConnector & "\" & pobjUser.UserName

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try

	End Sub

	Public Overrides Property ReturnForm() As Object
		Get
			Return MyBase.ReturnForm
		End Get
		Set(ByVal Value As Object)
			MyBase.ReturnForm() = Value
			UpdateUI()
		End Set
	End Property

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)

        If Not mobjDSPayload Is Nothing Then mobjDSPayload.Dispose()
        mobjDSPayload = Nothing

        MyBase.OnClosed(e)
    End Sub


	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

		' Cleared before the base closing logic runs because nothing on this form is saved.
		Me.Modified = False
		MyBase.OnClosing(e)
	End Sub

#End Region

	Public Property MessageID() As Integer
		Get
			Return mintMessageID
		End Get
		Set(ByVal Value As Integer)
			mintMessageID = Value

			' Setting the ID loads the message at once, so set it before the user works with the
			' form.
			RefreshMessage()
		End Set
	End Property

	Private Sub RefreshMessage()
		Dim objDT As DataTable
		Dim objDS As DataSet

		Try
			Dim objMessageServer As BridaLin.IMessageServer

			objMessageServer = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IMessageServer,BridaLin")), BridaLin.IMessageServer)

			Dim objTFConnectorsServer As BridaLin.ITFConnectors
			objTFConnectorsServer = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ITFConnectors,BridaLin")), BridaLin.ITFConnectors)

			' Only row 0 of the Messages, Recipients and MessagePayload tables is read. If any of
			' these is empty, the error is reported by the Catch block.
			objDS = objMessageServer.GetMessage(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, Me.mintMessageID)

			mobjDSPayload = New DataSet

			Dim strPayload As String

			objDT = objDS.Tables("Messages")
			With objDT.Rows(0)
				Me.txtMessageID.Text = .Item("MessageID")
				Dim strMessageStatus As String = .Item("MessageStatus")
				' Produces, for example, "Acme - Sales - Jane Q Doe"; the middle name and its
				' space appear only when the middle name is non-empty.
				Me.txtFrom.Text = .Item("OriginCompanyName") & " - " & .Item("OriginSubscriberName") & " - "
				Me.txtFrom.Text += .Item("OriginUserFirstName") & " "
				If Nz(.Item("OriginUserMiddleName")) <> "" Then Me.txtFrom.Text += .Item("OriginUserMiddleName") & " "
				Me.txtFrom.Text += .Item("OriginUserLastName")

				mintOriginCompanyID = .Item("OriginCompanyID")
				mintOriginSubscriberID = .Item("OriginSubscriberID")
				mstrOriginUserName = .Item("OriginUserName")
			End With

			objDT = objDS.Tables("Recipients")
			With objDT.Rows(0)
				mintMessageReferenceID = .Item("MessageReferenceID")

				Me.txtTo.Text = .Item("RecipientSubscriberUserName")
			End With
			strPayload = objDS.Tables("MessagePayload").Rows(0).Item("Payload")
			Dim objReader As New Xml.XmlTextReader(New IO.StringReader(strPayload))
			' A payload containing a DOCTYPE raises an error instead of being processed.
			objReader.DtdProcessing = Xml.DtdProcessing.Prohibit
			mobjDSPayload.ReadXml(objReader)

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' Only the fetched message DataSet is disposed here; the separate payload DataSet
			' stays for the acknowledge handler.
			If Not objDT Is Nothing Then objDT.Dispose()
			objDT = Nothing
			If Not objDS Is Nothing Then objDS.Dispose()
			objDS = Nothing
		End Try

	End Sub

	Private Sub lnkAcknowledge_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAcknowledge.LinkClicked
		Dim objDS As DataSet
		Dim objDT As DataTable
		Dim objDR As DataRow
		Dim objDRNew As DataRow
		Dim objDC As DataColumn
		Dim intCount As Integer
		Dim blnMatch As Boolean

		Try
			Dim frmLoad As frmLoad = New frmLoad
			frmLoad.MdiParent = pfrmMDIMain
			frmLoad.NewLoad(True)

			objDS = frmLoad.LoadDataSet

			' Only Loads is emptied, so the payload rows are the only rows in that table; other
			' tables keep any rows NewLoad created.
			objDS.Tables("Loads").Clear()

			For Each objDT In objDS.Tables
				If Not mobjDSPayload.Tables(objDT.TableName) Is Nothing Then

					For Each objDR In mobjDSPayload.Tables(objDT.TableName).Rows
						objDRNew = objDT.NewRow

						For Each objDC In objDT.Columns
							'Just in case there are any additional columns on one system
							'versus the other
                            blnMatch = False
                            ' Linear search by name. Load columns missing from the payload get
                            ' DBNull, and payload-only columns are ignored.
                            For intCount = 0 To mobjDSPayload.Tables(objDT.TableName).Columns.Count - 1
                                If mobjDSPayload.Tables(objDT.TableName).Columns(intCount).ColumnName = objDC.ColumnName Then
                                    blnMatch = True
                                    Exit For
                                End If
                            Next

                            If blnMatch Then
                                ' Payload values come from XML text, so dates and numbers are
                                ' checked first. For example, "abc" bound for a Decimal column
                                ' becomes DBNull instead of failing the assignment.
                                If objDC.DataType.Name = "DateTime" Then
                                    If Not IsDate(objDR(objDC.ColumnName)) Then
                                        objDRNew(objDC.ColumnName) = System.DBNull.Value
                                    Else
                                        objDRNew(objDC.ColumnName) = objDR(objDC.ColumnName)
                                    End If
                                ElseIf objDC.DataType.Name = "Int32" Or objDC.DataType.Name = "Decimal" Then
                                    If Not IsNumeric(objDR(objDC.ColumnName)) Then
                                        objDRNew(objDC.ColumnName) = System.DBNull.Value
                                    Else
                                        objDRNew(objDC.ColumnName) = objDR(objDC.ColumnName)
                                    End If
                                Else
                                    objDRNew(objDC.ColumnName) = objDR(objDC.ColumnName)
                                End If
                            Else
                                objDRNew(objDC.ColumnName) = DBNull.Value
                            End If
						Next

						objDT.Rows.Add(objDRNew)

					Next

				End If
			Next

			' Marks the copied rows as unchanged before the load form rebuilds its screen from
			' them.
			objDS.AcceptChanges()

			Me.Hide()

			frmLoad.RefreshScreenFromLoadObject(True, True)
			' The load is put into edit mode so the user can review and save it.
			frmLoad.Modify()
			frmLoad.Show()
			frmLoad.Focus()
			frmLoad = Nothing

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub
End Class
