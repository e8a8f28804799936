' Searches sales reps through a remote service using name and tax ID filters, lists the results by
' SalesRepID, and opens or returns the chosen rep. The constructor builds the columns and clears
' Modified before UpdateUI runs. Each search rebuilds the columns, selects the first row and
' clears Modified. Activating a row or pressing Enter opens it as a new MDI child when ReturnForm
' is Nothing; otherwise the ID is written to ReturnForm and the form closes.
Option Strict Off
Option Explicit On

Imports PRILAVEX.basMain
Imports PRILAVEX.basErrorHandler
Imports VB = Microsoft.VisualBasic
Partial Public Class frmSalesRepSearch
	Inherits frmTFBase
	
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		InitializeForm()
	End Sub
	
	Public Sub Search()
		' Runs the Find handler with lnkFind's first link, so a search started from code behaves
		' like a click.
		lnkFind_LinkClicked(lnkFind, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkFind.Links.Item(0)))
		
	End Sub
	
	
	Private Sub SetupColumnHeaders()
		
		With tflvwSalesReps
			' Existing columns are cleared first, because every search calls this again and would
			' otherwise add duplicates.
			.TFClear()
            .TFAddColumn("SalesRepID", "ID", 80, HorizontalAlignment.Left, "ID")
            .TFAddColumn("FirstName", "First", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("MiddleName", "Middle", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("LastName", "Last", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("TaxIDNumber", "Tax ID No", 100, HorizontalAlignment.Left, "")
        End With
		
	End Sub
	
	Private Sub tflvwSalesRep_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwSalesReps.ItemActivate
		OpenSalesRep()
	End Sub
	
	Private Sub InitializeForm()
		TFInitializeForm()
		
		SetupColumnHeaders()
		
		Modified = False
		UpdateUI()
	End Sub
	
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)
			
			' Keeps the frame inset equally on both sides. For example, fraMain.Left of 8 and a
			' client width of 600 give a width of 584. Find and Cancel then line up with the
			' list's right edge.
			If ResizeFormWidth >= Me.MinimumSize.Width Then
				fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
				tflvwSalesReps.Width = fraMain.Width - (tflvwSalesReps.Left * 2)
				
				lnkFind.Left = tflvwSalesReps.Left + tflvwSalesReps.Width - lnkFind.Width
				lnkCancel.Left = lnkFind.Left
			End If
			
			If ResizeFormHeight >= Me.MinimumSize.Height Then
				fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
				tflvwSalesReps.Height = fraMain.Height - 8 - tflvwSalesReps.Top
			End If
			
		Catch ex As Exception
			
		End Try
		
	End Sub
	
	Private Sub OpenSalesRep()
		Dim lngSalesRepID As Integer
		Dim frmOpen As frmSalesRep
		
		Try
			
            ' With no selection, Item(0) throws, and the empty Catch leaves everything unchanged.
            lngSalesRepID = tflvwSalesReps.SelectedItems.Item(0).Tag
            If ReturnForm Is Nothing Then
                frmOpen = New frmSalesRep

                frmOpen.MdiParent = pfrmMDIMain
                frmOpen.SalesRepID = lngSalesRepID

                ' The new form is shown only if it kept the assigned ID; any other value leads to
                ' disposal.
                If Not frmOpen.SalesRepID <> lngSalesRepID Then
                    frmOpen.Show()
                Else
                    'The form is already open
                    frmOpen.Dispose()
                End If
            Else
                ReturnForm.SalesRepID = lngSalesRepID
                Me.Close()
            End If
        Catch ex As Exception
			
		Finally
			frmOpen = Nothing
			
		End Try
		
	End Sub
	
	Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
		Try
			Select Case e.KeyChar
				Case ControlChars.Cr
					' Enter opens a rep only when a row is selected and the list is enabled.
					If tflvwSalesReps.SelectedItems.Count <> 0 And tflvwSalesReps.Enabled = True Then
						OpenSalesRep()
					End If
			End Select
		Catch ex As Exception
			
		End Try
		
	End Sub
	
	Public Overrides Sub UpdateUI()
		MyBase.UpdateUI()
		
		' Find is the accept button only while Modified is set, so after a search with results,
		' Enter no longer triggers Find.
		Me.AcceptButton = IIf(Modified, lnkFind, Nothing)
		lnkCancel.Visible = Me.MdiParent Is Nothing
	End Sub
	
	Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
		Me.Text = "Find Sales Reps"
		MyBase.OnClosed(e)
	End Sub
	
	Private Sub lnkFind_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
		Dim objResults As System.Data.DataTable
		
		Try
			Cursor.Current = Cursors.WaitCursor
			
            ' Passes SubscriberID only when optSearchInSubscriber is checked, otherwise 0, with
            ' trimmed filter text; only the first returned table is used.
            objResults = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISalesReps,BridaLin")), BridaLin.ISalesReps).FindSalesReps(pRequestSettings, pobjUser.CompanyID, IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0), 0, Trim(txtFirstName.Text), Trim(txtMiddleName.Text), Trim(txtLastName.Text), Trim(txtTaxIDNumber.Text)).Tables(0)
			
			With tflvwSalesReps
                SetupColumnHeaders()
                .SetDataTable(objResults, New String() {"SalesRepID"})

                ' If the search returns no rows, Modified keeps its value and focus stays where it
                ' was.
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    Modified = False
                    .Focus()
                End If
            End With
			
		Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
			If Not objResults Is Nothing Then
                objResults.Dispose()
            End If
			
			' Runs even after an error, so the accept button and Cancel visibility are refreshed.
			UpdateUI()
        End Try
		
	End Sub
	
	Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		
		Me.Close()
		
	End Sub
	
	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		
		' Modified is cleared before the base closing logic runs, so that logic sees no pending
		' changes.
		Modified = False
		MyBase.OnClosing(e)
		
	End Sub
	
End Class
