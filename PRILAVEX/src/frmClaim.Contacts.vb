' Properties on the claim form that link three kinds of contact (claim contact, assigned agent and
' recon agent) to the current claim data row. Setting one of the ID properties looks the contact
' up through a contacts service from the remoting helper, writes its fields into mobjDRClaim and
' refreshes the matching text box; reading returns the stored column, or 0. The write-only
' ContactID sends a value to one of the three setters, chosen by mstrContactType. Each setter
' changes mstrContactType itself whenever the fetched contact has a person ID, so a later
' ContactID assignment goes back to the last contact kind that had one.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin

Partial Public Class frmClaim
    Inherits PRILAVEX.frmTFBase

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Claim"
        End Get
    End Property

    ''' <summary>
    ''' Write-only router; if mstrContactType matches none of the three cases nothing is assigned,
    ''' yet Modified is still set to True.
    ''' </summary>
    Public WriteOnly Property ContactID() As Int32
        Set(ByVal Value As Integer)
            ' Option Compare Text makes these case matches ignore case, so "claim" would also
            ' select the claim contact.
            Select Case mstrContactType
                Case "Claim"
                    Me.ClaimContactID = Value
                Case "AssignedAgent"
                    Me.AssignedAgentContactID = Value
                Case "ReconAgent"
                    Me.ReconAgentContactID = Value
            End Select
            ' Set after the delegated setter has returned, so it falls outside that setter's
            ' Populating window.
            MyBase.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' Assigned agent ID, read from the AgentContactID column; 0 when no claim row is loaded or the
    ''' column is null.
    ''' </summary>
    Public Property AssignedAgentContactID() As Int32
        Get
            If mobjDRClaim Is Nothing Then Return 0
            Return Nz(mobjDRClaim.Item("AgentContactID"), 0)
        End Get
        Set(ByVal Value As Int32)
            Dim objContact As IContacts
            Dim objSystemUtilities As ISystemUtilities
            Dim objDTContact As DataTable
            Dim blnPopulating As Boolean

            Try
                ' Keep the caller's Populating value so the Finally block restores it rather than
                ' forcing False, which matters when this setter runs during a larger load.
                blnPopulating = Me.Populating

                objContact = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
                ' Value is passed through unchanged and only the first table of the returned set
                ' is used.
                objDTContact = objContact.GetContact(pRequestSettings, pobjUser.CompanyID, _
                                    pobjUser.SubscriberID, Value, False).Tables(0)

                ' Raised only after the fetch succeeds, so the row writes and text box change
                ' below happen while Populating is True.
                Me.Populating = True

                ' No matching contact (for example Value 0) clears all eight Agent columns and the
                ' display box, unlinking the agent from the claim.
                If objDTContact.Rows.Count = 0 Then
                    mobjDRClaim("AgentContactID") = 0
                    mobjDRClaim("AgentContactCode") = ""
                    mobjDRClaim("AgentName") = ""
                    mobjDRClaim("AgentStreet") = ""
                    mobjDRClaim("AgentCity") = ""
                    mobjDRClaim("AgentState") = ""
                    mobjDRClaim("AgentZip") = ""
                    mobjDRClaim("AgentCountry") = ""
                    Me.txtAssignedCarrierContactName.Text = ""
                Else
                    ' Only the first returned row is used if several come back.
                    With objDTContact.Rows(0)
                        mobjDRClaim("AgentContactID") = .Item("ContactID")
                        mobjDRClaim("AgentContactCode") = .Item("ContactCode")
                        mobjDRClaim("AgentName") = .Item("ContactName")
                        mobjDRClaim("AgentStreet") = .Item("ContactStreet")
                        mobjDRClaim("AgentCity") = .Item("ContactCity")
                        mobjDRClaim("AgentState") = .Item("ContactState")
                        mobjDRClaim("AgentZip") = .Item("ContactZip")
                        mobjDRClaim("AgentCountry") = .Item("ContactCountry")

                        objSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                        ' The text box shows one formatted block built by the system utilities
                        ' service from trimmed fields with nulls turned into empty strings; the
                        ' second argument is always an empty string.
                        Me.txtAssignedCarrierContactName.Text = _
                            objSystemUtilities.GetFormattedAddress(pRequestSettings, _
                                Trim(Nz(.Item("ContactName"))), "", _
                                Trim(Nz(.Item("ContactStreet"))), _
                                Trim(Nz(.Item("ContactCity"))), _
                                 Trim(Nz(.Item("ContactState"))), _
                                 Trim(Nz(.Item("ContactZip"))), _
                                 Trim(Nz(.Item("ContactCountry"))), False)

                        ' Only a positive ContactPersonID changes mstrContactType; a null or zero
                        ' one leaves it as it was. The type is set before ContactPersonID is
                        ' assigned.
                        If Nz(objDTContact.Rows(0).Item("ContactPersonID"), 0) > 0 Then
                            mstrContactType = "AssignedAgent"
                            ContactPersonID = objDTContact.Rows(0).Item("ContactPersonID")
                        End If
                    End With
                End If

            Catch ex As Exception
                ' The error is shown and not rethrown; if it occurs after some columns were
                ' written, the row keeps those partial changes.
                ShowErrorMsg(ex, False)
            Finally
                objSystemUtilities = Nothing
                ' Runs on success and on error alike, so Populating is always put back to the
                ' saved value.
                If Not objDTContact Is Nothing Then objDTContact.Dispose()
                Me.Populating = blnPopulating
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The recon agent is stored in the DeliveryAgent columns; 0 when no row is loaded or the
    ''' column is null.
    ''' </summary>
    Public Property ReconAgentContactID() As Int32
        Get
            If mobjDRClaim Is Nothing Then Return 0
            Return Nz(mobjDRClaim.Item("DeliveryAgentContactID"), 0)
        End Get
        Set(ByVal Value As Int32)

            Dim objContact As IContacts
            Dim objSystemUtilities As ISystemUtilities
            Dim objDTContact As DataTable
            Dim blnPopulating As Boolean

            Try

                blnPopulating = Me.Populating

                objContact = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
                objDTContact = objContact.GetContact(pRequestSettings, pobjUser.CompanyID, _
                                    pobjUser.SubscriberID, Value, False).Tables(0)

                Me.Populating = True

                ' Same clearing as for the assigned agent, applied to the eight DeliveryAgent
                ' columns and the recon display box.
                If objDTContact.Rows.Count = 0 Then
                    mobjDRClaim("DeliveryAgentContactID") = 0
                    mobjDRClaim("DeliveryAgentContactCode") = ""
                    mobjDRClaim("DeliveryAgentName") = ""
                    mobjDRClaim("DeliveryAgentStreet") = ""
                    mobjDRClaim("DeliveryAgentCity") = ""
                    mobjDRClaim("DeliveryAgentState") = ""
                    mobjDRClaim("DeliveryAgentZip") = ""
                    mobjDRClaim("DeliveryAgentCountry") = ""
                    txtReconCarrierContactName.Text = ""
                Else
                    With objDTContact.Rows(0)
                        mobjDRClaim("DeliveryAgentContactID") = .Item("ContactID")
                        mobjDRClaim("DeliveryAgentContactCode") = .Item("ContactCode")
                        mobjDRClaim("DeliveryAgentName") = .Item("ContactName")
                        mobjDRClaim("DeliveryAgentStreet") = .Item("ContactStreet")
                        mobjDRClaim("DeliveryAgentCity") = .Item("ContactCity")
                        mobjDRClaim("DeliveryAgentState") = .Item("ContactState")
                        mobjDRClaim("DeliveryAgentZip") = .Item("ContactZip")
                        mobjDRClaim("DeliveryAgentCountry") = .Item("ContactCountry")
                        ' The utilities service is fetched only when a contact was found, because
                        ' only that branch formats an address.
                        objSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                        txtReconCarrierContactName.Text = _
                            objSystemUtilities.GetFormattedAddress(pRequestSettings, _
                                Trim(Nz(.Item("ContactName"))), "", _
                                Trim(Nz(.Item("ContactStreet"))), _
                                Trim(Nz(.Item("ContactCity"))), _
                                 Trim(Nz(.Item("ContactState"))), _
                                 Trim(Nz(.Item("ContactZip"))), _
                                 Trim(Nz(.Item("ContactCountry"))), False)
                        ' A positive person ID marks "ReconAgent" as the current contact type, so
                        ' later ContactID values are sent back here.
                        If Nz(objDTContact.Rows(0).Item("ContactPersonID"), 0) > 0 Then
                            mstrContactType = "ReconAgent"
                            ContactPersonID = objDTContact.Rows(0).Item("ContactPersonID")
                        End If
                    End With
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                objSystemUtilities = Nothing
                If Not objDTContact Is Nothing Then objDTContact.Dispose()
                Me.Populating = blnPopulating
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Claim contact ID; unlike the agents, only the ID is kept in the row, while the code and name
    ''' go straight to text boxes.
    ''' </summary>
    Public Property ClaimContactID() As Int32
        Get
            If mobjDRClaim Is Nothing Then Return 0
            Return Nz(mobjDRClaim.Item("ClaimContactID"), 0)
        End Get
        Set(ByVal Value As Int32)
            Dim objContact As IContacts
            Dim objDTContact As DataTable
            Dim blnPopulating As Boolean

            Try
                blnPopulating = Me.Populating

                objContact = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
                objDTContact = _
                    objContact.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                Me.Populating = True

                ' No match stores 0 and empties both the code and name boxes.
                If objDTContact.Rows.Count = 0 Then
                    mobjDRClaim("ClaimContactID") = 0
                    txtClaimContactCode.Text = ""
                    txtClaimContactName.Text = ""
                Else
                    mobjDRClaim("ClaimContactID") = objDTContact.Rows(0).Item("ContactID")
                    ' Nz is called here without a default, so null code or name values are
                    ' converted by Nz's own rule.
                    txtClaimContactCode.Text = Nz(objDTContact.Rows(0).Item("ContactCode"))
                    txtClaimContactName.Text = Nz(objDTContact.Rows(0).Item("ContactName"))

                    ' A positive person ID makes "Claim" the current contact type before it is
                    ' passed to ContactPersonID.
                    If Nz(objDTContact.Rows(0).Item("ContactPersonID"), 0) > 0 Then
                        mstrContactType = "Claim"
                        ContactPersonID = objDTContact.Rows(0).Item("ContactPersonID")
                    End If
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' No utilities object is used in this setter, so only the table is released before
                ' Populating is restored.
                If Not objDTContact Is Nothing Then objDTContact.Dispose()
                Me.Populating = blnPopulating
            End Try
        End Set
    End Property

End Class
