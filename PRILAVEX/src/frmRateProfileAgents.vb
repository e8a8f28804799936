' Shows the carriers linked to one rate profile and lets the user add or remove them through the
' IRateProfiles remoting service. Setting RateProfileID loads the profile, then PopulateAgents
' fills the list. Adding goes through a contact search dialog that is given this form as its
' ReturnForm, and the code then reads the carrier id from the ContactID property. Deleting calls
' the service first and then removes the list item. UpdateUI runs after each of these to keep the
' delete link in step with the selection.
Option Compare Text
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports BridaLin

Partial Public Class frmRateProfileAgents
	Inherits frmTFBase

	Private mintRateProfileID As Integer
	Private mintAgentContactID As Integer
	
	Public Sub New()
		
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		
		InitializeForm()
		
	End Sub

  Public Property RateProfileID() As Integer
    Get
      Return mintRateProfileID
    End Get
    Set(ByVal Value As Integer)

      Dim objTempTable As DataTable
      Dim frmTemp As Form

      Try

        Populating = True

        ' This form's own stored ID differs from Value here, so the loop can only match another
        ' open form. A reload of the same ID, or an ID of 0, skips the duplicate check.
        If Value <> 0 And Value <> mintRateProfileID Then
          For Each frmTemp In basFormUtilities.Forms
            If frmTemp.Name = "frmRateProfileAgents" Then
              If CType(frmTemp, frmRateProfileAgents).RateProfileID = Value Then
                ' When another form already shows this profile, this form disposes itself before
                ' the exception reaches the caller.
                Dispose()
                Throw New Exception("This rate profile is already open.")

              End If
            End If
          Next
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        objTempTable = (CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).GetRateProfile(pRequestSettings, _
          pobjUser.CompanyID, pobjUser.SubscriberID, Value, True)).Tables(0)
        ' The ID is stored only after the record is found, so a missing profile leaves
        ' mintRateProfileID unchanged.
        If objTempTable.Rows.Count = 0 Then Throw New Exception("Rate profile record not found.")
        With objTempTable.Rows(0)
          mintRateProfileID = Value

          PopulateAgents()

          Modified = False
        End With

      Catch excError As Exception
        Throw excError
      Finally
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        frmTemp = Nothing
        If Not objTempTable Is Nothing Then objTempTable.Dispose()
        Populating = False
        UpdateUI()
      End Try

    End Set
	End Property
	
	Public WriteOnly Property ContactID() As Integer
		Set(ByVal Value As Integer)
			mintAgentContactID = Value
		End Set
	End Property
	

  Private Sub SetupColumnHeaders()

    With tflvwAgents
      .TFClear()
      .TFAddColumn("ContactCode", "Carrier Code", 120, HorizontalAlignment.Left, "")
      .TFAddColumn("ContactName", "Carrier Name", 150, HorizontalAlignment.Left, "")
      .TFAddColumn("CreatedUserName", "Created By", 80, HorizontalAlignment.Center, "")
      .TFAddColumn("CreatedDate", "Created Date", 80, HorizontalAlignment.Center, "TFDateTime")
    End With

  End Sub

  Private Sub InitializeForm()


    Try

      TFInitializeForm()
      SetupColumnHeaders()


    Catch excError As Exception

      Throw excError
    Finally


    End Try

  End Sub

  Private Sub PopulateAgents()

    Dim objTempDataSet As DataSet

    Try

      ' Fetches the details dataset and binds its RateProfileAgents table, keyed on
      ' AgentContactID. Errors are shown to the user here and are not rethrown.
      objTempDataSet = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), _
      IRateProfiles).GetRateProfileDetails(pRequestSettings, _
      pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID)

      With tflvwAgents
        ' The columns are rebuilt before each bind, so a reload starts from an empty layout.
        SetupColumnHeaders()
        .SetDataTable(objTempDataSet.Tables("RateProfileAgents"), New String() {"AgentContactID"})

        If tflvwAgents.Items.Count > 0 Then
          tflvwAgents.Items(0).Selected = True
          tflvwAgents.Items(0).EnsureVisible()
        End If

      End With


    Catch excError As Exception
      basErrorHandler.ShowErrorMsg(excError, False)
    Finally
      If Not objTempDataSet Is Nothing Then objTempDataSet.Dispose()
      UpdateUI()
    End Try

  End Sub


	Protected Overrides Sub OnResize(ByVal e As EventArgs)
		
		Try
			MyBase.OnResize(e)
			
			If ResizeFormWidth >= MinimumSize.Width Then
				' This keeps equal margins on both sides. For example, a client width of 600 with
				' fraPricing.Left at 8 gives a frame width of 584.
				fraPricing.Width = ClientSize.Width - (fraPricing.Left * 2)
				tflvwAgents.Width = fraPricing.Width - panAgents.Width - 4 - tflvwAgents.Left
				panAgents.Left = tflvwAgents.Left + tflvwAgents.Width + 2
				lnkClose.Left = (fraPricing.Left + fraPricing.Width) - lnkClose.Width
			End If
			
			If ResizeFormHeight >= MinimumSize.Height Then
				' This leaves 5 pixels above and below the close link. For example, a height of
				' 400, a link height of 15 and a frame top of 10 give 365, which puts the link's
				' top at 380.
				fraPricing.Height = (ClientSize.Height - 5 - lnkClose.Height - 5) - fraPricing.Top
				tflvwAgents.Height = fraPricing.Height - 5 - tflvwAgents.Top

				lnkClose.Top = fraPricing.Top + fraPricing.Height + 5
        lblExplanation.Top = lnkClose.Top
			End If
			
		Catch excError As Exception
			
		End Try
		
	End Sub
	
  Public Overrides Sub UpdateUI()

    lnkAddAgent.Enabled = True
    ' Delete needs exactly one selected item, which matches the guard in the delete handler.
    lnkDeleteAgent.Enabled = (tflvwAgents.SelectedItems.Count = 1)

    MyBase.UpdateUI()

  End Sub
	
  Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
    Modified = False
    [Close]()
  End Sub

  Protected Overrides Sub OnClosing(e As CancelEventArgs)
    ' Modified is cleared before the base closing logic runs, so that logic sees the form as
    ' unmodified.
    Modified = False
    MyBase.OnClosing(e)
  End Sub

 
  Private Sub lnkDeleteAgent_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteAgent.LinkClicked

    Dim intRowIndex As Integer


    Try

      If tflvwAgents.SelectedItems.Count <> 1 Then
        Exit Sub
      End If

      ' The position is saved before removal so that a neighbouring item can be selected
      ' afterwards.
      intRowIndex = tflvwAgents.SelectedItems(0).Index

      If MsgBox("Are you sure you want to remove this carrier?", _
        CType(MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, MsgBoxStyle), _
        pstrMsgBoxTitle) = MsgBoxResult.No Then
        Exit Sub
      End If

      CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), _
        IRateProfiles).DeleteRateProfileAgent(pRequestSettings, _
              pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID, _
              CType(tflvwAgents.SelectedItems(0).Tag, Integer),
              pobjUser.UserName)

      tflvwAgents.SelectedItems(0).Remove()

      If tflvwAgents.Items.Count > 0 Then
        ' If the last item was removed, the new last item is selected. For example, deleting index
        ' 2 of 3 selects index 1, while deleting index 0 selects the item that moves into index 0.
        If intRowIndex > tflvwAgents.Items.Count - 1 Then
          tflvwAgents.Items(tflvwAgents.Items.Count - 1).Selected = True
        Else
          tflvwAgents.Items(intRowIndex).Selected = True
        End If
      End If


    Catch excError As Exception
      basErrorHandler.ShowErrorMsg(excError, False)
    Finally
      UpdateUI()
    End Try


  End Sub

  Private Sub lnkAddAgent_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddAgent.LinkClicked

    Dim frmTemp As frmContactSearch

    Try

      ' The id is reset so that a stale id from an earlier add cannot be saved if the dialog sets
      ' none.
      mintAgentContactID = 0

      frmTemp = New frmContactSearch

      frmTemp.ReturnForm = Me

      If frmTemp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
        ' Nothing is saved unless both a carrier and a profile are known.
        If mintAgentContactID = 0 Or mintRateProfileID = 0 Then Exit Sub

        Dim blnAddSuccessful = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), _
        IRateProfiles).SaveRateProfileAgent(pRequestSettings, pobjUser.CompanyID, _
                                       pobjUser.SubscriberID, mintRateProfileID, _
                                      mintAgentContactID, pobjUser.UserName)

        If blnAddSuccessful Then
          PopulateAgents()
          ' After the reload, the new carrier is selected by its id as text.
          tflvwAgents.PickItem(CStr(mintAgentContactID))
        End If

      End If


    Catch exc As Exception
      basErrorHandler.ShowErrorMsg(exc, False)
    Finally
      If Not frmTemp Is Nothing Then frmTemp.Dispose()
      UpdateUI()
    End Try


  End Sub

  Private Sub tflvwAgents_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tflvwAgents.KeyUp
    If e.KeyCode = Keys.Delete Then
      If lnkDeleteAgent.Enabled Then
        ' The Delete key reuses the link handler, but only when the link is enabled, meaning
        ' exactly one item is selected.
        Call lnkDeleteAgent_LinkClicked(lnkDeleteAgent, _
        New LinkLabelLinkClickedEventArgs(lnkDeleteAgent.Links(0)))
      End If
    End If
  End Sub


End Class
