' A dialog where the user picks which documents to print for one load: a load sheet, a customer
' rate confirmation or shipping agreement, and a carrier rate confirmation. Setting LoadID fetches
' the load's "Charge" and "Cost" invoices through a remoting object and fills two combo boxes. It
' also sets the flags that UpdateUI uses to enable the invoice controls. SelectReport can
' preselect one report and invoice, but only after LoadID has filled the lists. The print link
' packs the choices into a report-name array and invoice IDs, hands them to ReturnForm as a
' frmLoad, and closes with OK.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports BridaLin

Public Class frmPrintLoad
	Inherits frmTFBase
	
	''' <summary>
	''' Zero means no load; UpdateUI keeps the print link disabled until LoadID stores a nonzero
	''' value.
	''' </summary>
	Private mintLoadID As Integer
	''' <summary>
	''' Becomes True once any charge row is read; LoadID never resets it, so a second call keeps an
	''' earlier True.
	''' </summary>
	Private mbHasCustomerInvoice As Boolean
	Private mbHasCarrierInvoice As Boolean
    ''' <summary>
    ''' Filled only by SetEmailScriptInfo; if that is never called, VB concatenation treats Nothing
    ''' as an empty string in the script.
    ''' </summary>
    Private mstrEmailAddress As String
    Private mstrOrigin As String
    Private mstrDestination As String
	
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		InitializeForm()
	End Sub
	
	Public WriteOnly Property LoadID() As Integer
		Set(ByVal Value As Integer)
			Dim obj As ILoadInvoices
			Dim dtbResults As DataTable
            Dim drwResults As DataRow
            Dim strText As String
			
			Try
				mintLoadID = Value
				
				' Both invoice queries below share this one remoting object.
				obj = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadInvoices,BridaLin"))
				
				' "Charge" rows are listed as customer invoices, labelled with the bill-to
				' contact.
				dtbResults = obj.GetLoadInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, mintLoadID, "Charge").Tables(0)
				With cboCustomerInvoices
					.Items.Clear()
					' The "(All)" entry uses ID 0 and is selected when rows exist; with no rows
					' the list is cleared, leaving the combo empty and disabled.
					.Items.Add(New ComboItem("(All)", 0))
					For	Each drwResults In dtbResults.Rows
                        strText = Nz(drwResults("BillToContactName"))
                        If Trim(Nz(drwResults("PRONumber"))) <> "" Then
                            ' A row with contact "North Depot" and PRO "123" is shown as "North
                            ' Depot (PRO # 123)".
                            strText = strText & " (PRO # " & drwResults("PRONumber").ToString & ")"
                        End If
                        ' A null LoadInvoiceID is stored as 0.
                        .Items.Add(New ComboItem(strText, Nz(drwResults("LoadInvoiceID"), 0)))
                        mbHasCustomerInvoice = True
                    Next
					If mbHasCustomerInvoice Then
						.SelectedIndex = 0
					Else
						.Items.Clear()
					End If
				End With
				
				' "Cost" rows fill the carrier list, labelled with the agent contact.
				dtbResults = obj.GetLoadInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, mintLoadID, "Cost").Tables(0)
				With cboCarrierInvoices
					.Items.Clear()
					.Items.Add(New ComboItem("(All)", 0))
					For	Each drwResults In dtbResults.Rows
                        strText = Nz(drwResults("AgentContactName"))
                        If Trim(Nz(drwResults("PRONumber"))) <> "" Then
                            strText = strText & " (PRO # " & drwResults("PRONumber").ToString & ")"
                        End If
                        .Items.Add(New ComboItem(strText, Nz(drwResults("LoadInvoiceID"), 0)))
                        mbHasCarrierInvoice = True
                    Next
					If mbHasCarrierInvoice Then
						.SelectedIndex = 0
					Else
						.Items.Clear()
					End If
				End With
				
			Catch excError As Exception
				ShowErrorMsg(excError, False)
			Finally
				' Runs even after an error, so the controls match whichever flags were set before
				' the failure.
				UpdateUI()
				
				obj = Nothing
				If dtbResults IsNot Nothing Then dtbResults.Dispose()
                drwResults = Nothing
            End Try
			
		End Set
	End Property

	Public Sub SetEmailScriptInfo(ByVal strEmailAddress As String, ByVal strOrigin As String, ByVal strDestination As String)
		mstrEmailAddress = strEmailAddress
		mstrOrigin = strOrigin
		mstrDestination = strDestination
	End Sub
	Private Sub InitializeForm()
		MyBase.TFInitializeForm()
		
		mintLoadID = 0
		mbHasCustomerInvoice = False
		mbHasCarrierInvoice = False
		
		' Defaults: the load sheet is checked and output is previewed.
		chkLoadSheet.Checked = True
		chkPreview.Checked = True
		
		UpdateUI()
	End Sub
	
	Public Overrides Sub UpdateUI()
		MyBase.UpdateUI()
		
		' Printing needs a load and at least one checked report.
		lnkPrint.Enabled = ((mintLoadID <> 0) And (chkLoadSheet.Checked Or chkCarrierRateConfirmation.Checked Or chkCustomerRateConfirmation.Checked))
		' Customer and carrier controls are usable only when LoadID found invoices of that kind.
		chkCustomerRateConfirmation.Enabled = mbHasCustomerInvoice
		cboCustomerInvoices.Enabled = mbHasCustomerInvoice
		chkCarrierRateConfirmation.Enabled = mbHasCarrierInvoice
		cboCarrierInvoices.Enabled = mbHasCarrierInvoice
		
		lnkGetEmailScript.Visible = pobjUser.CompanyID = 4
	End Sub
	
	''' <summary>
	''' Clears all three report boxes, then checks the named one; for a rate confirmation it selects
	''' the item whose ID equals intID, or leaves the selection unchanged if none matches.
	''' </summary>
	Public Sub SelectReport(ByVal strReport As String, ByVal intID As Integer)
		Dim itmCurr As ComboItem
		
		Try
			chkLoadSheet.Checked = False
			chkCustomerRateConfirmation.Checked = False
			chkCarrierRateConfirmation.Checked = False
			
			' Option Compare Text makes these name matches case-insensitive.
			Select Case strReport
				Case "Load Sheet"
					chkLoadSheet.Checked = True
				
				Case "Customer Rate Confirmation"
					chkCustomerRateConfirmation.Checked = True
					For	Each itmCurr In cboCustomerInvoices.Items
						If itmCurr.ID = intID Then
							cboCustomerInvoices.SelectedItem = itmCurr
							Exit For
						End If
					Next 
				
				Case "Carrier Rate Confirmation"
					chkCarrierRateConfirmation.Checked = True
					For	Each itmCurr In cboCarrierInvoices.Items
						If itmCurr.ID = intID Then
							cboCarrierInvoices.SelectedItem = itmCurr
							Exit For
						End If
					Next 
				
			End Select
			
		Catch excError As Exception
			ShowErrorMsg(excError, False)
		Finally
			itmCurr = Nothing
		End Try
		
	End Sub
	
	Private Sub lnkPrint_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrint.LinkClicked
		Dim astrReports() As String
		Dim intLoadInvoiceID As Integer
		Dim intCarrierInvoiceCount As Integer
        Dim i As Integer

        Try
            i = 0

            ' The array grows by one slot for each checked box, always in the order load sheet,
            ' customer, carrier, so i ends as the report count.
            If chkLoadSheet.Checked Then
                ReDim Preserve astrReports(i)
                astrReports(i) = "Load Sheet"
                i = i + 1
            End If
            If chkCustomerRateConfirmation.Checked Then
                ReDim Preserve astrReports(i)

                ' The option button decides whether the customer slot is a rate confirmation or a
                ' shipping agreement.
                If optCustomerRateConfirmation.Checked Then
                    astrReports(i) = "Customer Rate Confirmation"
                Else
                    astrReports(i) = "Customer Shipping Agreement"
                End If
                i = i + 1
            End If
            If chkCarrierRateConfirmation.Checked Then
                ReDim Preserve astrReports(i)
                astrReports(i) = "Carrier Rate Confirmation"
                i = i + 1
            End If

            ' The ID is read whenever the combo is enabled, even if its report is unchecked;
            ' otherwise it stays 0, the same value as "(All)".
            If cboCustomerInvoices.Enabled Then
                intLoadInvoiceID = CType(cboCustomerInvoices.SelectedItem, ComboItem).ID
            End If

            If cboCarrierInvoices.Enabled Then
                intCarrierInvoiceCount = CType(cboCarrierInvoices.SelectedItem, ComboItem).ID
            End If

            ' ReturnForm must be a frmLoad; the fifth argument is always 0.
            CType(ReturnForm, frmLoad).SetPrintParameters(astrReports, txtComments.Text, intLoadInvoiceID, intCarrierInvoiceCount, 0, chkPreview.Checked)
            Me.DialogResult = DialogResult.OK
        Catch excError As Exception
            ShowErrorMsg(excError, False)
        End Try

    End Sub
	
	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Me.DialogResult = DialogResult.Cancel
	End Sub
	
	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		' Clears Modified before the base closing logic runs, so that logic sees the form as
		' unchanged.
		Modified = False
		MyBase.OnClosing(e)
	End Sub
	
	''' <summary>
	''' Builds a shipping-agreement message from the stored address, origin and destination and puts
	''' it on the clipboard for pasting into an email.
	''' </summary>
	Private Sub lnkGetEmailScript_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetEmailScript.LinkClicked
		Dim strText As String
		Dim dtsDaily As DataSet
		Try
			strText = mstrEmailAddress & vbCrLf
			strText = strText & "Shipping Agreement" & vbCrLf
			strText = strText & "Thank you for choosing Sample Freight Services! A shipping agreement is attached for your shipment from " & mstrOrigin & " to " & mstrDestination & "." & vbCrLf & vbCrLf
			strText = strText & "Please fill out payment information, sign, and fax back to us at (555) 555-0100." & vbCrLf & vbCrLf
			strText = strText & "We appreciate your business and look forward to assisting you with this shipment."
			Clipboard.SetText(strText)
			MsgBox("Shipping Agreement script has been placed on your clipboard." & vbCrLf & "Please paste it into your e-mail program and edit it as necessary.")
			
		Catch excError As Exception
			
			ShowErrorMsg(excError, False)
		Finally
			If dtsDaily IsNot Nothing Then dtsDaily.Dispose()
		End Try
	End Sub
	
End Class
