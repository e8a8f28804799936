' Turns a dotted command string such as "File.Save" or "Manage.Loads.Search" into an action on the
' MDI parent window, so menus, toolbars and child windows can share one entry point. File.*
' commands read the Name of the active MDI child and either call that child's own method or
' re-enter RunApplicationFunction with a Manage or Directory command suited to it. Edit.* commands
' work on the active control's Text, and the remaining commands open child windows, mostly reusing
' one that is already open and creating it only when none is found. Every failure, an unknown
' command included, ends in the outer Catch, which reports it through basErrorHandler.ShowErrorMsg
' instead of passing it to the caller. Option Compare Text makes every string match here
' case-insensitive, so "file.save" selects the same branch as "File.Save" and an InvoiceType of
' "CHARGE" counts as "Charge".
Option Compare Text

Imports tfActiveX.basStatusBar
Imports tfActiveX.basCit
Imports System.Data.SqlClient
Imports tfConstants = PRILAVEXConstants.PRILAVEXConstants
Imports System.IO
Imports tfActiveXMS.basRegistry

Partial Friend Class frmMDIMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Procedures"

#Region "Application Functions"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Provides an application level capability to associate an operation with a core
    '''     window and make that operation available to other windows responsible for 
    '''     displaying a similar capability.
    ''' </summary>
    ''' <param name="strFunction"></param>
    ''' <remarks>
    '''     Published list of available application functions:
    '''         File.New
    '''         File.Save
    '''         File.Open
    '''         File.Print
    '''         File.Undo        
    '''         File.ChangePassword
    '''         File.Exit
    '''         File.Options
    '''         File.ChangeSubscriber
    '''         Edit.Cut
    '''         Edit.Copy
    '''         Edit.Paste       
    ''' 	Window.MainMenu
    '''     Window.ArrangeIcons
    '''     Window.Cascade
    '''     Window.TileHorizontal
    '''     Help.About
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Sub RunApplicationFunction(ByVal strFunction As String)

        ' objForm is shared by every branch that opens a window. It holds either a reused form or
        ' a new one, and then receives MdiParent, Show and Focus. In the reuse loops it is also
        ' the For Each variable, so after Exit For it still holds the matching form.
        Dim objForm As Form

        ' The Try covers the whole dispatch, so errors from child-window methods, failed casts and
        ' the Case Else exception are all reported here and never reach the caller. File.New and
        ' File.Open make nested calls, and each nested call runs its own Try. A failure inside a
        ' nested call is therefore shown once by that call, and the outer call then returns
        ' normally.
        Try

            ' strActiveFormName drives every File.* branch. blnFound records whether a reuse loop
            ' stopped on a matching form.
            Dim strActiveFormName As String
            Dim blnFound As Boolean


            ' With no active MDI child the name stays empty, and an empty name matches none of the
            ' inner Case labels. File.New, File.Save and the other File.* commands then quietly do
            ' nothing instead of failing.
            If Me.ActiveMdiChild Is Nothing Then
                strActiveFormName = ""
            Else
                ' Dispatch uses the Name property, not the runtime type. Each matched branch then
                ' casts ActiveMdiChild with CType to the class of the same name. A child whose
                ' Name and class disagree would throw InvalidCastException, which the outer Catch
                ' shows as an error message.
                strActiveFormName = Me.ActiveMdiChild.Name
            End If

            ' The command strings are the whole contract with callers. Any string without a Case
            ' falls through to Case Else and is reported as an error. Several handled commands are
            ' missing from the published list above, among them File.Delete, Edit.Delete and every
            ' Manage, Tools and Directory command.
            Select Case strFunction


                ' File.New works in one of two ways. Windows with their own record-creation method
                ' have that method called in place. Other windows re-enter this method with the
                ' command that opens a fresh window of that kind, which leaves the current window
                ' and its record untouched. Active forms missing from this list, frmEquipment for
                ' example, get no action.
                Case "File.New"

                    Select Case strActiveFormName
                        ' The recursive call runs the Directory.Airports.New branch, which opens a
                        ' second frmAirport window rather than clearing the active one.
                        Case "frmAirport" : Me.RunApplicationFunction("Directory.Airports.New")
                        Case "frmAuditBatchGroup" : Me.RunApplicationFunction("Manage.Audits.Batches.CreateBatches")
                        Case "frmAuditInvoice" : Me.RunApplicationFunction("Manage.Audits.New")
                        ' Lookup-list windows such as frmBankAccounts edit several rows in one
                        ' window, so File.New adds a row there through the window's own method
                        ' instead of opening another window.
                        Case "frmBankAccounts" : CType(Me.ActiveMdiChild, frmBankAccounts).NewBankAccount()
                        Case "frmCharges" : CType(Me.ActiveMdiChild, frmCharges).NewCharge()
                        Case "frmClaim" : Me.RunApplicationFunction("Manage.Claims.New")
                        Case "frmContact" : Me.RunApplicationFunction("Directory.Contacts.New")
                        Case "frmContactGroups" : CType(Me.ActiveMdiChild, frmContactGroups).NewContactGroup()
                        Case "frmDistributionList" : Me.RunApplicationFunction("Directory.DistributionLists.New")
                        Case "frmQuote" : Me.RunApplicationFunction("Manage.Quotes.New")
                        Case "frmEmployee" : Me.RunApplicationFunction("Directory.Employees.New")
                        Case "frmEquipmentTypes" : CType(Me.ActiveMdiChild, frmEquipmentTypes).NewEquipmentType()
                        Case "frmGLCodes" : CType(Me.ActiveMdiChild, frmGLCodes).NewGLCode()
                        ' An invoice window has no New method of its own here, so its InvoiceType
                        ' picks which close-out window opens. "Charge", in any case, leads to
                        ' Manage.Receivables.CloseOut. Every other value, an empty one included,
                        ' leads to Manage.Payables.CloseOut.
                        Case "frmInvoice"
                            If CType(Me.ActiveMdiChild, frmInvoice).InvoiceType = "Charge" Then
                                Me.RunApplicationFunction("Manage.Receivables.CloseOut")
                            Else
                                Me.RunApplicationFunction("Manage.Payables.CloseOut")
                            End If
                        Case "frmLoad" : Me.RunApplicationFunction("Manage.Loads.New")
                        Case "frmLoadOrder" : Me.RunApplicationFunction("Manage.Orders.New")
                        Case "frmPaymentTerms" : CType(Me.ActiveMdiChild, frmPaymentTerms).NewPaymentTerms()
                        Case "frmRateProfile" : Me.RunApplicationFunction("Directory.Rates.RateProfiles.New")
                        ' frmRateProfileDetails and frmRateBaseRates also create the new row
                        ' inside the active window. Their parents, frmRateProfile and frmRateBase,
                        ' instead open a fresh window through the Directory.Rates commands.
                        Case "frmRateProfileDetails" : CType(Me.ActiveMdiChild, frmRateProfileDetails).NewRecord()
                        Case "frmRateBase" : Me.RunApplicationFunction("Directory.Rates.RateBases.New")
                        Case "frmRateBaseRates" : CType(Me.ActiveMdiChild, frmRateBaseRates).NewRateBaseRate()
                        Case "frmRoutingGuideRules" : CType(Me.ActiveMdiChild, frmRoutingGuideRules).NewRule()
                        Case "frmRecurringLoads" : CType(Me.ActiveMdiChild, frmRecurringLoads).NewRecurringLoad()
                        Case "frmWebUser" : Me.RunApplicationFunction("Directory.WebUsers.New")
                        Case "frmZipCodes" : Me.RunApplicationFunction("Directory.ZipsPostCodes.New")
                    End Select

                ' File.Open never acts on the active record. It only opens or brings forward the
                ' matching search window by calling back into this method with that window's
                ' command. frmEquipment is handled here even though it has no File.New entry.
                Case "File.Open"

                    Select Case strActiveFormName
                        Case "frmAirport" : Me.RunApplicationFunction("Directory.Airports.Search")
                        Case "frmAuditBatchGroup" : Me.RunApplicationFunction("Manage.Audits.Batches.SearchBatchGroups")
                        Case "frmAuditInvoice" : Me.RunApplicationFunction("Manage.Audits.Search")
                        Case "frmClaim" : Me.RunApplicationFunction("Manage.Claims.Search")
                        Case "frmContact" : Me.RunApplicationFunction("Directory.Contacts.Search")
                        Case "frmDistributionList" : Me.RunApplicationFunction("Directory.DistributionLists.Search")
                        Case "frmQuote" : Me.RunApplicationFunction("Manage.Quotes.Search")
                        Case "frmEmployee" : Me.RunApplicationFunction("Directory.Employees.Search")
                        Case "frmEquipment" : Me.RunApplicationFunction("Directory.Fleet.Search")
                        Case "frmInvoice"
                            If CType(Me.ActiveMdiChild, frmInvoice).InvoiceType = "Charge" Then
                                Me.RunApplicationFunction("Manage.Receivables.SearchInvoices")
                            Else
                                Me.RunApplicationFunction("Manage.Payables.SearchInvoices")
                            End If
                        ' Batch windows follow the same rule as single invoices: "Charge" selects
                        ' the receivables batch search and any other value selects the payables
                        ' one. Both end in the shared frmInvoiceBatchSearch window, with its check
                        ' boxes set for the chosen side.
                        Case "frmInvoiceBatch"
                            If CType(Me.ActiveMdiChild, frmInvoiceBatch).InvoiceType = "Charge" Then
                                Me.RunApplicationFunction("Manage.Receivables.SearchInvoiceBatches")
                            Else
                                Me.RunApplicationFunction("Manage.Payables.SearchInvoiceBatches")
                            End If
                        Case "frmLoad" : Me.RunApplicationFunction("Manage.Loads.Search")
                        Case "frmLoadGroup" : Me.RunApplicationFunction("Manage.Loads.LoadGroups.Search")
                        Case "frmLoadOrder" : Me.RunApplicationFunction("Manage.Orders.Search")
                        Case "frmLoadInvoice" : Me.RunApplicationFunction("Manage.Loads.SearchLoadInvoices")
                        Case "frmRateProfile" : Me.RunApplicationFunction("Directory.Rates.RateProfiles.Search")
                        Case "frmRateBase" : Me.RunApplicationFunction("Directory.Rates.RateBases.Search")
                        Case "frmWebUser" : Me.RunApplicationFunction("Directory.WebUsers.Search")
                        Case "frmZipCodes" : Me.RunApplicationFunction("Directory.ZipsPostCodes.Search")
                    End Select

                ' File.Save calls the active window's own save method directly, and so do
                ' File.Print, File.Delete and File.Undo below. Validation, confirmation and
                ' database work are left to that method. Windows not listed, search windows for
                ' example, ignore the command.
                Case "File.Save"

                    Select Case strActiveFormName
                        Case "frmAirport" : CType(Me.ActiveMdiChild, frmAirport).SaveAirport()
                        Case "frmAuditBatch" : CType(Me.ActiveMdiChild, frmAuditBatch).SaveAuditBatch()
                        Case "frmAuditInvoice" : CType(Me.ActiveMdiChild, frmAuditInvoice).SaveAuditInvoice()
                        Case "frmBankAccounts" : CType(Me.ActiveMdiChild, frmBankAccounts).SaveBankAccount()
                        Case "frmCharges" : CType(Me.ActiveMdiChild, frmCharges).SaveCharge()
                        Case "frmClaim" : CType(Me.ActiveMdiChild, frmClaim).SaveClaim()
                        Case "frmContact" : CType(Me.ActiveMdiChild, frmContact).SaveContact()
                        Case "frmContactGroups" : CType(Me.ActiveMdiChild, frmContactGroups).SaveContactGroup()
                        Case "frmDistributionList" : CType(Me.ActiveMdiChild, frmDistributionList).SaveDistributionList()
                        Case "frmDriver" : CType(Me.ActiveMdiChild, frmDriver).SaveDriver()
                        ' frmQuote and frmLoad take a Boolean argument here, with fixed values for
                        ' this entry point. A change to the signature of SaveQuote or SaveLoad has
                        ' to be mirrored in this line.
                        Case "frmQuote" : CType(Me.ActiveMdiChild, frmQuote).SaveQuote(False)
                        Case "frmEmployee" : CType(Me.ActiveMdiChild, frmEmployee).SaveEmployee()
                        Case "frmEquipment" : CType(Me.ActiveMdiChild, frmEquipment).SaveEquipment()
                        Case "frmEquipmentTypes" : CType(Me.ActiveMdiChild, frmEquipmentTypes).SaveEquipmentType()
                        Case "frmGLCodes" : CType(Me.ActiveMdiChild, frmGLCodes).SaveGLCode()
                        Case "frmInvoice" : CType(Me.ActiveMdiChild, frmInvoice).SaveInvoice()
                        ' SaveLoad and PrintLoad both receive True from this method. Other callers
                        ' of those methods may pass different values.
                        Case "frmLoad" : CType(Me.ActiveMdiChild, frmLoad).SaveLoad(True)
                        Case "frmLoadInvoice" : CType(Me.ActiveMdiChild, frmLoadInvoice).SaveLoadInvoice()
                        Case "frmLoadOrder" : CType(Me.ActiveMdiChild, frmLoadOrder).SaveLoadOrder()
                        Case "frmPaymentTerms" : CType(Me.ActiveMdiChild, frmPaymentTerms).SavePaymentTerms()
                        Case "frmRateBase" : CType(Me.ActiveMdiChild, frmRateBase).SaveRateBase()
                        Case "frmRateBaseRates" : CType(Me.ActiveMdiChild, frmRateBaseRates).SaveRateBaseRate()
                        Case "frmRateProfile" : CType(Me.ActiveMdiChild, frmRateProfile).SaveRateProfile()
                        Case "frmRateProfileDetails" : CType(Me.ActiveMdiChild, frmRateProfileDetails).SaveRecord()
                        Case "frmRecurringLoads" : CType(Me.ActiveMdiChild, frmRecurringLoads).SaveRecurringLoad()
                        Case "frmRoutingGuideRules" : CType(Me.ActiveMdiChild, frmRoutingGuideRules).SaveRule()
                        Case "frmSalesRep" : CType(Me.ActiveMdiChild, frmSalesRep).SaveSalesRep()
                        ' The contact-mapping window saves with SaveMapping and undoes with
                        ' CancelMapping. Its name differs from its command,
                        ' Tools.SystemIntegration.ContactMapping, so both strings must stay in
                        ' step with the form's Name.
                        Case "frmSystemIntegrationContactMapping" : CType(Me.ActiveMdiChild, frmSystemIntegrationContactMapping).SaveMapping()
                        Case "frmWebUser" : CType(Me.ActiveMdiChild, frmWebUser).SaveWebUser()
                        Case "frmZipCodes" : CType(Me.ActiveMdiChild, frmZipCodes).SaveZipCode()
                    End Select

                ' Only windows that produce a printed document are listed. The set differs from
                ' File.Save: frmAPTransaction, for example, can be printed and deleted from here
                ' but not saved.
                Case "File.Print"

                    Select Case strActiveFormName
                        Case "frmAPTransaction" : CType(Me.ActiveMdiChild, frmAPTransaction).PrintAPTransaction()
                        Case "frmAPTransactionBatch" : CType(Me.ActiveMdiChild, frmAPTransactionBatch).PrintAPTransactionBatch()
                        Case "frmAPTransactionPrintBatch" : CType(Me.ActiveMdiChild, frmAPTransactionPrintBatch).PrintAPTransactionPrintBatch()
                        Case "frmAuditBatchGroup" : CType(Me.ActiveMdiChild, frmAuditBatchGroup).PrintAuditBatchGroup()
                        Case "frmClaim" : CType(Me.ActiveMdiChild, frmClaim).PrintClaim()
                        Case "frmQuote" : CType(Me.ActiveMdiChild, frmQuote).PrintQuote()
                        Case "frmInvoice" : CType(Me.ActiveMdiChild, frmInvoice).PrintInvoice()
                        Case "frmInvoiceBatch" : CType(Me.ActiveMdiChild, frmInvoiceBatch).PrintInvoiceBatch()
                        Case "frmInvoiceExportBatch" : CType(Me.ActiveMdiChild, frmInvoiceExportBatch).PrintInvoiceExportBatch()
                        Case "frmInvoicePrintBatch" : CType(Me.ActiveMdiChild, frmInvoicePrintBatch).PrintInvoicePrintBatch()
                        Case "frmLoad" : CType(Me.ActiveMdiChild, frmLoad).PrintLoad(True)
                        Case "frmLoadInvoice" : CType(Me.ActiveMdiChild, frmLoadInvoice).PrintLoadInvoice()
                    End Select

                ' File.Delete covers more windows than File.Save, including transaction and export
                ' windows such as frmARTransaction and frmInvoiceExport that have no save entry.
                ' Any confirmation before deleting is up to each form's Delete method.
                Case "File.Delete"

                    Select Case strActiveFormName
                        Case "frmAirport" : CType(Me.ActiveMdiChild, frmAirport).DeleteAirport()
                        Case "frmAPTransaction" : CType(Me.ActiveMdiChild, frmAPTransaction).DeleteAPTransaction()
                        Case "frmAPTransactionBatch" : CType(Me.ActiveMdiChild, frmAPTransactionBatch).DeleteAPTransactionBatch()
                        Case "frmAPTransactionPrintBatch" : CType(Me.ActiveMdiChild, frmAPTransactionPrintBatch).DeleteAPTransactionPrintBatch()
                        Case "frmARTransaction" : CType(Me.ActiveMdiChild, frmARTransaction).DeleteARTransaction()
                        Case "frmAuditBatch" : CType(Me.ActiveMdiChild, frmAuditBatch).DeleteAuditBatch()
                        Case "frmAuditBatchGroup" : CType(Me.ActiveMdiChild, frmAuditBatchGroup).DeleteAuditBatchGroup()
                        Case "frmAuditInvoice" : CType(Me.ActiveMdiChild, frmAuditInvoice).DeleteAuditInvoice()
                        Case "frmBankAccounts" : CType(Me.ActiveMdiChild, frmBankAccounts).DeleteBankAccount()
                        Case "frmCharges" : CType(Me.ActiveMdiChild, frmCharges).DeleteCharge()
                        Case "frmClaim" : CType(Me.ActiveMdiChild, frmClaim).DeleteClaim()
                        Case "frmContact" : CType(Me.ActiveMdiChild, frmContact).DeleteContact()
                        Case "frmContactGroups" : CType(Me.ActiveMdiChild, frmContactGroups).DeleteContactGroup()
                        Case "frmQuote" : CType(Me.ActiveMdiChild, frmQuote).DeleteQuote()
                        Case "frmDistributionList" : CType(Me.ActiveMdiChild, frmDistributionList).DeleteDistributionList()
                        Case "frmDriver" : CType(Me.ActiveMdiChild, frmDriver).DeleteDriver()
                        Case "frmEmployee" : CType(Me.ActiveMdiChild, frmEmployee).DeleteEmployee()
                        Case "frmEquipment" : CType(Me.ActiveMdiChild, frmEquipment).DeleteEquipment()
                        Case "frmEquipmentTypes" : CType(Me.ActiveMdiChild, frmEquipmentTypes).DeleteEquipmentType()
                        Case "frmGLCodes" : CType(Me.ActiveMdiChild, frmGLCodes).DeleteGLCode()
                        Case "frmInvoice" : CType(Me.ActiveMdiChild, frmInvoice).DeleteInvoice()
                        Case "frmInvoiceBatch" : CType(Me.ActiveMdiChild, frmInvoiceBatch).DeleteInvoiceBatch()
                        Case "frmInvoiceExport" : CType(Me.ActiveMdiChild, frmInvoiceExport).DeleteInvoiceExport()
                        Case "frmInvoiceExportBatch" : CType(Me.ActiveMdiChild, frmInvoiceExportBatch).DeleteInvoiceExportBatch()
                        Case "frmInvoicePrintBatch" : CType(Me.ActiveMdiChild, frmInvoicePrintBatch).DeleteInvoicePrintBatch()
                        Case "frmLoad" : CType(Me.ActiveMdiChild, frmLoad).DeleteLoad()
                        Case "frmLoadInvoice" : CType(Me.ActiveMdiChild, frmLoadInvoice).DeleteLoadInvoice()
                        Case "frmLoadGroup" : CType(Me.ActiveMdiChild, frmLoadGroup).DeleteLoadGroup()
                        Case "frmLoadOrder" : CType(Me.ActiveMdiChild, frmLoadOrder).DeleteLoadOrder()
                        Case "frmPaymentTerms" : CType(Me.ActiveMdiChild, frmPaymentTerms).DeletePaymentTerms()
                        Case "frmRateBase" : CType(Me.ActiveMdiChild, frmRateBase).DeleteRateBase()
                        Case "frmRateBaseRates" : CType(Me.ActiveMdiChild, frmRateBaseRates).DeleteRateBaseRate()
                        Case "frmRateProfile" : CType(Me.ActiveMdiChild, frmRateProfile).DeleteRateProfile()
                        Case "frmRateProfileDetails" : CType(Me.ActiveMdiChild, frmRateProfileDetails).DeleteRecord()
                        Case "frmRecurringLoads" : CType(Me.ActiveMdiChild, frmRecurringLoads).DeleteRecurringLoad()
                        Case "frmRoutingGuideRules" : CType(Me.ActiveMdiChild, frmRoutingGuideRules).DeleteRule()
                        Case "frmSalesRep" : CType(Me.ActiveMdiChild, frmSalesRep).DeleteSalesRep()
                        Case "frmWebUser" : CType(Me.ActiveMdiChild, frmWebUser).DeleteWebUser()
                        Case "frmZipCodes" : CType(Me.ActiveMdiChild, frmZipCodes).DeleteZipCode()
                    End Select

                ' File.Undo covers the same windows as File.Save and pairs each SaveX call with a
                ' CancelX call on the same form. When a window is added to one of the two lists,
                ' the matching entry belongs in the other list too.
                Case "File.Undo"

                    Select Case strActiveFormName
                        Case "frmAirport" : CType(Me.ActiveMdiChild, frmAirport).CancelAirport()
                        Case "frmAuditBatch" : CType(Me.ActiveMdiChild, frmAuditBatch).CancelAuditBatch()
                        Case "frmAuditInvoice" : CType(Me.ActiveMdiChild, frmAuditInvoice).CancelAuditInvoice()
                        Case "frmBankAccounts" : CType(Me.ActiveMdiChild, frmBankAccounts).CancelBankAccount()
                        Case "frmCharges" : CType(Me.ActiveMdiChild, frmCharges).CancelCharge()
                        Case "frmClaim" : CType(Me.ActiveMdiChild, frmClaim).CancelClaim()
                        Case "frmContact" : CType(Me.ActiveMdiChild, frmContact).CancelContact()
                        Case "frmContactGroups" : CType(Me.ActiveMdiChild, frmContactGroups).CancelContactGroup()
                        Case "frmDistributionList" : CType(Me.ActiveMdiChild, frmDistributionList).CancelDistributionList()
                        Case "frmQuote" : CType(Me.ActiveMdiChild, frmQuote).CancelQuote()
                        Case "frmDriver" : CType(Me.ActiveMdiChild, frmDriver).CancelDriver()
                        Case "frmEmployee" : CType(Me.ActiveMdiChild, frmEmployee).CancelEmployee()
                        Case "frmEquipment" : CType(Me.ActiveMdiChild, frmEquipment).CancelEquipment()
                        Case "frmEquipmentTypes" : CType(Me.ActiveMdiChild, frmEquipmentTypes).CancelEquipmentType()
                        Case "frmGLCodes" : CType(Me.ActiveMdiChild, frmGLCodes).CancelGLCode()
                        Case "frmInvoice" : CType(Me.ActiveMdiChild, frmInvoice).CancelInvoice()
                        Case "frmLoad" : CType(Me.ActiveMdiChild, frmLoad).CancelLoad()
                        Case "frmLoadInvoice" : CType(Me.ActiveMdiChild, frmLoadInvoice).CancelLoadInvoice()
                        Case "frmLoadOrder" : CType(Me.ActiveMdiChild, frmLoadOrder).CancelLoadOrder()
                        Case "frmPaymentTerms" : CType(Me.ActiveMdiChild, frmPaymentTerms).CancelPaymentTerms()
                        Case "frmRateBase" : CType(Me.ActiveMdiChild, frmRateBase).CancelRateBase()
                        Case "frmRateBaseRates" : CType(Me.ActiveMdiChild, frmRateBaseRates).CancelRateBaseRate()
                        Case "frmRateProfile" : CType(Me.ActiveMdiChild, frmRateProfile).CancelRateProfile()
                        Case "frmRateProfileDetails" : CType(Me.ActiveMdiChild, frmRateProfileDetails).CancelRecord()
                        Case "frmRecurringLoads" : CType(Me.ActiveMdiChild, frmRecurringLoads).CancelRecurringLoad()
                        Case "frmRoutingGuideRules" : CType(Me.ActiveMdiChild, frmRoutingGuideRules).CancelRule()
                        Case "frmSalesRep" : CType(Me.ActiveMdiChild, frmSalesRep).CancelSalesRep()
                        Case "frmSystemIntegrationContactMapping" : CType(Me.ActiveMdiChild, frmSystemIntegrationContactMapping).CancelMapping()
                        Case "frmWebUser" : CType(Me.ActiveMdiChild, frmWebUser).CancelWebUser()
                        Case "frmZipCodes" : CType(Me.ActiveMdiChild, frmZipCodes).CancelZipcode()

                    End Select

                ' frmPasswd is shown modally without an owner and is disposed as soon as
                ' ShowDialog returns. A form shown with ShowDialog is only hidden when it closes,
                ' so without Dispose its resources would stay allocated.
                Case "File.ChangePassword"
                    Dim frmChangePassword As New frmPasswd()
                    frmChangePassword.ShowDialog()
                    frmChangePassword.Dispose()

                ' Closing the MDI parent also closes its child windows, so each child's own
                ' closing handling runs as part of File.Exit and can still stop it.
                Case "File.Exit"
                    Me.Close()

                ' The options dialog is owned by this window, so it stays in front of it. It is
                ' disposed after ShowDialog returns for the same reason as the password dialog.
                Case "File.Options"
                    Dim frmOptions As Form = New frmUserOptions()
                    frmOptions.ShowDialog(Me)
                    frmOptions.Dispose()

                ' A subscriber switch happens only when pobjUser.SearchContextSubscriberID is 0;
                ' for any other value the command does nothing. The dialog is built with the
                ' "ChangeSubscriberID" argument. After it closes, the chosen subscriber is read
                ' back through its SubscriberID and SubscriberName properties.
                Case "File.ChangeSubscriber"
                    Dim frmOptions As Form
                    If basMain.pobjUser.SearchContextSubscriberID = 0 Then
                        frmOptions = New frmSelectSubscriberLogin("ChangeSubscriberID")
                        frmOptions.ShowDialog(Me)

                        ' A cancelled dialog leaves the user's SubscriberID and the window caption
                        ' as they were. The dialog is still disposed before leaving the branch.
                        If frmOptions.DialogResult = DialogResult.Cancel Then
                            frmOptions.Dispose()

                            Exit Select
                        End If

                        ' Only a different choice changes state. Picking the subscriber already in
                        ' use closes the dialog without touching SubscriberID or the caption.
                        If basMain.pobjUser.SubscriberID <> CType(frmOptions, frmSelectSubscriberLogin).SubscriberID Then
                            basMain.pobjUser.SubscriberID = CType(frmOptions, frmSelectSubscriberLogin).SubscriberID

                            Const SEPARATOR As String = " - "
                            ' The caption joins three parts with " - ": the application name, the
                            ' user's SubscriberName and the selected subscriber's name. For
                            ' example, "App", "A" and "B" give "App - A - B".
                            Text = basMain.pstrApplicationName & SEPARATOR & basMain.pobjUser.SubscriberName & SEPARATOR & CType(frmOptions, frmSelectSubscriberLogin).SubscriberName
                        End If
                        ' Dispose runs on both the changed and the unchanged path. The Exit Select
                        ' statements only leave the branch early.
                        frmOptions.Dispose()
                        Exit Select
                    End If
                    Exit Select

                ' The Edit commands work on the Text property of the active control in the active
                ' child. The inner Try swallows every error, so the command silently does nothing
                ' when there is no active child, no active control or a clipboard failure. In
                ' those cases the error never reaches the outer Catch.
                Case "Edit.Cut"
                    Try
                        Me.ClipboardSetText(Me.ActiveMdiChild.ActiveControl.Text)
                        ' Text is cleared only after ClipboardSetText returns. A copy that throws
                        ' therefore leaves the control's text in place.
                        Me.ActiveMdiChild.ActiveControl.Text = ""
                    Catch ex As Exception
                    End Try
                Case "Edit.Copy"
                    Try
                        Me.ClipboardSetText(Me.ActiveMdiChild.ActiveControl.Text)
                    Catch ex As Exception
                    End Try
                Case "Edit.Paste"
                    Try
                        ' Paste replaces the whole Text of the active control with the clipboard
                        ' text. It does not insert at the caret or replace only the selection.
                        Me.ActiveMdiChild.ActiveControl.Text = Me.ClipboardGetText()
                    Catch ex As Exception
                    End Try
                ' Edit.Delete clears the active control's text without touching the clipboard.
                Case "Edit.Delete"
                    Try
                        Me.ActiveMdiChild.ActiveControl.Text = ""
                    Catch ex As Exception
                    End Try

                ' New commands open a fresh window every time and never reuse an open one.
                ' MdiParent is set before the record-creation call and Show comes after it, so the
                ' window first appears already holding a new record.
                Case "Manage.Orders.New"

                    objForm = New frmLoadOrder()
                    objForm.MdiParent = Me : CType(objForm, frmLoadOrder).NewLoadOrder() : objForm.Show()

                Case "Manage.Orders.Search"

                    ' Find looks up an open form by name and returns Nothing when none is open, so
                    ' this path never opens a second copy. An existing window is given this parent
                    ' again, shown and focused, which brings it to the front with its previous
                    ' contents.
                    objForm = basFormUtilities.Forms.Find("frmLoadOrderSearch")
                    If objForm Is Nothing Then objForm = New frmLoadOrderSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Some windows share one class and differ only by a property. For these, a loop
                ' over basFormUtilities.Forms finds the instance whose property matches; here that
                ' is the frmLoadTracking window with TrackingType "Unrouted Orders".
                Case "Manage.Orders.Unrouted"

                    ' blnFound, not objForm, decides whether to create a window. objForm is the
                    ' loop variable, so it cannot signal on its own that the loop ended without a
                    ' match.
                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadTracking AndAlso CType(objForm, frmLoadTracking).TrackingType = "Unrouted Orders" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        ' The string passed to the constructor must equal the one the loop
                        ' compares against TrackingType. Otherwise the next call would miss this
                        ' window and open another.
                        objForm = New frmLoadTracking("Unrouted Orders")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' The import window is modal, owned by basMain.pfrmMDIMain rather than Me, and
                ' disposed once it closes. It never becomes an MDI child.
                Case "Manage.Orders.Import"
                    objForm = New frmLoadOrderImport()
                    objForm.ShowDialog(basMain.pfrmMDIMain)
                    objForm.Dispose()

                ' New quotes follow the New pattern. NewQuote is always called with True from this
                ' entry point.
                Case "Manage.Quotes.New"

                    objForm = New frmQuote()
                    objForm.MdiParent = Me : CType(objForm, frmQuote).NewQuote(True) : objForm.Show()

                Case "Manage.Quotes.Search"

                    objForm = basFormUtilities.Forms.Find("frmQuoteSearch")
                    If objForm Is Nothing Then objForm = New frmQuoteSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Current quotes also use frmLoadTracking, with TrackingType "Current Quotes". One
                ' window class therefore serves unrouted orders, current quotes and each
                ' Manage.Track stage, with one window for each TrackingType value.
                Case "Manage.Quotes.Current"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadTracking AndAlso CType(objForm, frmLoadTracking).TrackingType = "Current Quotes" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmLoadTracking("Current Quotes")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' The user setting UseWizardForNewLoads chooses between the wizard and the classic
                ' path. In both paths the window is shown only when the creation call returns
                ' True. On False the form has MdiParent set but is never shown.
                Case "Manage.Loads.New"

                    objForm = New frmLoad()
                    objForm.MdiParent = Me

                    If basMain.pobjUser.UseWizardForNewLoads Then
                        If CType(objForm, frmLoad).NewLoadViaWizard() Then
                            objForm.Show()
                            ' After a wizard run, ShowRouterForm decides whether to go straight to
                            ' load assignment. The link's click handler is called directly, with
                            ' the link as sender and Nothing as event arguments, so that handler
                            ' cannot rely on its event arguments.
                            If CType(objForm, frmLoad).ShowRouterForm Then
                                CType(objForm, frmLoad).lnkLoadAssign_LinkClicked(CType(objForm, frmLoad).lnkLoadAssign, Nothing)
                            End If

                        End If
                    Else
                        If CType(objForm, frmLoad).NewLoad(True) Then
                            objForm.Show()
                        End If
                    End If

                ' NewClassic and NewWizard each force one path regardless of UseWizardForNewLoads.
                ' Each repeats the matching half of Manage.Loads.New, so a change there may need
                ' repeating here.
                Case "Manage.Loads.NewClassic"


                    objForm = New frmLoad()
                    objForm.MdiParent = Me

                    If CType(objForm, frmLoad).NewLoad(True) Then
                        objForm.Show()
                    End If

                Case "Manage.Loads.NewWizard"


                    objForm = New frmLoad()
                    objForm.MdiParent = Me

                    If CType(objForm, frmLoad).NewLoadViaWizard() Then
                        objForm.Show()
                        If CType(objForm, frmLoad).ShowRouterForm Then
                            CType(objForm, frmLoad).lnkLoadAssign_LinkClicked(CType(objForm, frmLoad).lnkLoadAssign, Nothing)
                        End If

                    End If

                Case "Manage.Loads.Search"

                    objForm = basFormUtilities.Forms.Find("frmLoadSearch")

                    If objForm Is Nothing Then objForm = New frmLoadSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' The consolidation, recurring-load and load-group search windows are
                ' single-instance by form name, like the other search windows.
                Case "Manage.Loads.Consolidate"

                    objForm = basFormUtilities.Forms.Find("frmConsolidation")

                    If objForm Is Nothing Then objForm = New frmConsolidation()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Loads.Recurring"

                    objForm = basFormUtilities.Forms.Find("frmRecurringLoads")

                    If objForm Is Nothing Then objForm = New frmRecurringLoads()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Loads.LoadGroups.Search"

                    objForm = basFormUtilities.Forms.Find("frmLoadGroupSearch")

                    If objForm Is Nothing Then objForm = New frmLoadGroupSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Load invoice searches are told apart by SearchContext: "Subscriber" here and
                ' "Audit" under Manage.Audits.Search. Both can be open side by side as separate
                ' frmLoadInvoiceSearch windows.
                Case "Manage.Loads.SearchLoadInvoices"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadInvoiceSearch AndAlso CType(objForm, frmLoadInvoiceSearch).SearchContext = "Subscriber" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmLoadInvoiceSearch("Subscriber")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Each Manage.Track command owns one frmLoadTracking window keyed by its
                ' TrackingType string. The keys are "Available", "Assigned", "Dispatched", "In
                ' Transit", "Delivered" and "On Hold". Asking again for the same stage brings the
                ' existing window forward instead of opening another.
                Case "Manage.Track.Available"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadTracking AndAlso CType(objForm, frmLoadTracking).TrackingType = "Available" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmLoadTracking("Available")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Track.Assigned"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadTracking AndAlso CType(objForm, frmLoadTracking).TrackingType = "Assigned" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmLoadTracking("Assigned")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Track.Dispatched"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadTracking AndAlso CType(objForm, frmLoadTracking).TrackingType = "Dispatched" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    '  create if not found
                    If blnFound = False Then
                        objForm = New frmLoadTracking("Dispatched")
                    End If

                    '  show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Track.InTransit"

                    blnFound = False

                    '  search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadTracking AndAlso CType(objForm, frmLoadTracking).TrackingType = "In Transit" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    '  create if not found
                    If blnFound = False Then
                        objForm = New frmLoadTracking("In Transit")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Track.Delivered"

                    blnFound = False

                    '  search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadTracking AndAlso CType(objForm, frmLoadTracking).TrackingType = "Delivered" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    '  create if not found
                    If blnFound = False Then
                        objForm = New frmLoadTracking("Delivered")
                    End If

                    '  show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Track.OnHold"

                    blnFound = False

                    '  search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadTracking AndAlso CType(objForm, frmLoadTracking).TrackingType = "On Hold" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    '  create if not found
                    If blnFound = False Then
                        objForm = New frmLoadTracking("On Hold")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Payables and receivables close-out share frmCreateInvoices and are keyed by
                ' LoadInvoiceType: "Cost" here and "Charge" under Manage.Receivables.CloseOut.
                ' File.New on an invoice window lands in one of these two branches.
                Case "Manage.Payables.CloseOut"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmCreateInvoices AndAlso CType(objForm, frmCreateInvoices).LoadInvoiceType = "Cost" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmCreateInvoices("Cost")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Payables and receivables invoice searches share one frmInvoiceSearch window
                ' found by name. Both check boxes are set on every call, whether the window is new
                ' or reused, so the shared window switches sides. For example,
                ' Receivables.SearchInvoices leaves it returning charges only, and a later
                ' Payables.SearchInvoices flips the same window to costs only.
                Case "Manage.Payables.SearchInvoices"

                    objForm = basFormUtilities.Forms.Find("frmInvoiceSearch")
                    If objForm Is Nothing Then objForm = New frmInvoiceSearch()
                    CType(objForm, frmInvoiceSearch).chkReturnCharges.Checked = False
                    CType(objForm, frmInvoiceSearch).chkReturnCosts.Checked = True
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' frmInvoiceBatchSearch is shared the same way as the invoice search, and its two
                ' check boxes are rewritten on each call.
                Case "Manage.Payables.SearchInvoiceBatches"

                    objForm = basFormUtilities.Forms.Find("frmInvoiceBatchSearch")
                    If objForm Is Nothing Then objForm = New frmInvoiceBatchSearch()
                    CType(objForm, frmInvoiceBatchSearch).chkReturnCharges.Checked = False
                    CType(objForm, frmInvoiceBatchSearch).chkReturnCosts.Checked = True
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Check creation, check printing, payment search and payment entry each have a
                ' single window found by form name.
                Case "Manage.Payables.CreateChecks"

                    objForm = basFormUtilities.Forms.Find("frmAPCreateTransactions")
                    If objForm Is Nothing Then objForm = New frmAPCreateTransactions()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Payables.PrintChecks"

                    objForm = basFormUtilities.Forms.Find("frmAPTransactionFollowUp")
                    If objForm Is Nothing Then objForm = New frmAPTransactionFollowUp()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Payables.SearchPayments"

                    objForm = basFormUtilities.Forms.Find("frmAPTransactionSearch")
                    If objForm Is Nothing Then objForm = New frmAPTransactionSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Payables.EnterPayments"

                    objForm = basFormUtilities.Forms.Find("frmAPTransactions")
                    If objForm Is Nothing Then objForm = New frmAPTransactions()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Exports.Create and Exports.Search open the same windows as their
                ' Manage.Receivables counterparts. Nothing tells frmExportInvoices or
                ' frmInvoiceExportSearch which side asked for it.
                Case "Manage.Payables.Exports.Create"

                    objForm = basFormUtilities.Forms.Find("frmExportInvoices")
                    If objForm Is Nothing Then objForm = New frmExportInvoices()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Payables.Exports.Search"

                    objForm = basFormUtilities.Forms.Find("frmInvoiceExportSearch")
                    If objForm Is Nothing Then objForm = New frmInvoiceExportSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Receivables.CloseOut"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmCreateInvoices AndAlso CType(objForm, frmCreateInvoices).LoadInvoiceType = "Charge" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmCreateInvoices("Charge")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Receivables.SearchInvoices"

                    objForm = basFormUtilities.Forms.Find("frmInvoiceSearch")
                    If objForm Is Nothing Then objForm = New frmInvoiceSearch()
                    CType(objForm, frmInvoiceSearch).chkReturnCharges.Checked = True
                    CType(objForm, frmInvoiceSearch).chkReturnCosts.Checked = False
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Receivables.SearchInvoiceBatches"

                    objForm = basFormUtilities.Forms.Find("frmInvoiceBatchSearch")
                    If objForm Is Nothing Then objForm = New frmInvoiceBatchSearch()
                    CType(objForm, frmInvoiceBatchSearch).chkReturnCharges.Checked = True
                    CType(objForm, frmInvoiceBatchSearch).chkReturnCosts.Checked = False
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Receivables invoice printing reuses the frmInvoiceFollowUp window keyed by
                ' InvoiceType "Charge". No other InvoiceType is opened from this method.
                Case "Manage.Receivables.PrintInvoices"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmInvoiceFollowUp AndAlso CType(objForm, frmInvoiceFollowUp).InvoiceType = "Charge" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmInvoiceFollowUp("Charge")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Receivables.SearchReceipts"

                    objForm = basFormUtilities.Forms.Find("frmARTransactionSearch")
                    If objForm Is Nothing Then objForm = New frmARTransactionSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Receivables.EnterReceipts"

                    objForm = basFormUtilities.Forms.Find("frmARTransactions")
                    If objForm Is Nothing Then objForm = New frmARTransactions()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Receivables.Exports.Create"

                    objForm = basFormUtilities.Forms.Find("frmExportInvoices")
                    If objForm Is Nothing Then objForm = New frmExportInvoices()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Receivables.Exports.Search"

                    objForm = basFormUtilities.Forms.Find("frmInvoiceExportSearch")
                    If objForm Is Nothing Then objForm = New frmInvoiceExportSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Audit invoices follow the New pattern: each call opens a new frmAuditInvoice
                ' holding a blank record.
                Case "Manage.Audits.New"

                    objForm = New frmAuditInvoice()
                    objForm.MdiParent = Me : CType(objForm, frmAuditInvoice).NewAuditInvoice() : objForm.Show()

                Case "Manage.Audits.Search"

                    blnFound = False

                    ' search for existing window
                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadInvoiceSearch AndAlso CType(objForm, frmLoadInvoiceSearch).SearchContext = "Audit" Then
                            blnFound = True
                            Exit For
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmLoadInvoiceSearch("Audit")
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Audit batch creation, batch group search and reconciliation are single-instance
                ' windows found by form name.
                Case "Manage.Audits.Batches.CreateBatches"

                    objForm = basFormUtilities.Forms.Find("frmCreateAuditBatches")
                    If objForm Is Nothing Then objForm = New frmCreateAuditBatches()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Audits.Batches.SearchBatchGroups"

                    objForm = basFormUtilities.Forms.Find("frmSearchAuditBatchGroups")
                    If objForm Is Nothing Then objForm = New frmSearchAuditBatchGroups()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Manage.Audits.Reconcile"

                    objForm = basFormUtilities.Forms.Find("frmReconcileAudits")
                    If objForm Is Nothing Then objForm = New frmReconcileAudits()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Claims follow the same New and Search patterns as quotes and orders.
                Case "Manage.Claims.New"

                    objForm = New frmClaim()
                    objForm.MdiParent = Me : CType(objForm, frmClaim).NewClaim() : objForm.Show()

                Case "Manage.Claims.Search"

                    objForm = basFormUtilities.Forms.Find("frmClaimSearch")
                    If objForm Is Nothing Then objForm = New frmClaimSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' The message windows and the dispatch board are single-instance by form name.
                Case "Tools.Messages"

                    objForm = basFormUtilities.Forms.Find("frmMessageBrowser")
                    If objForm Is Nothing Then objForm = New frmMessageBrowser()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Tools.SystemMessages"

                    objForm = basFormUtilities.Forms.Find("frmSystemMessages")
                    If objForm Is Nothing Then objForm = New frmSystemMessages()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Tools.DispatchBoard"

                    objForm = basFormUtilities.Forms.Find("frmDispatchBoard")
                    ' A new dispatch board is built with "Dispatched". The lookup above matches by
                    ' form name only, so an existing board is reused whatever argument it was
                    ' built with.
                    If objForm Is Nothing Then objForm = New frmDispatchBoard("Dispatched")
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' The open-loads window is the frmLoadGroup whose LoadGroupID is zero or negative.
                ' Group windows with a positive ID are skipped, so Tools.OpenLoads never takes
                ' over one of them.
                Case "Tools.OpenLoads"

                    blnFound = False

                    ' search for existing window

                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmLoadGroup Then
                            If CType(objForm, frmLoadGroup).LoadGroupID <= 0 Then
                                blnFound = True
                                Exit For
                            End If
                        End If
                    Next objForm

                    ' create if not found
                    If blnFound = False Then
                        objForm = New frmLoadGroup()
                        ' A new window gets LoadGroupID 0, so the next Tools.OpenLoads call finds
                        ' it through the <= 0 test.
                        CType(objForm, frmLoadGroup).LoadGroupID = 0
                    End If

                    ' show it
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Tools.PostedLoads"

                    objForm = basFormUtilities.Forms.Find("frmPostings")
                    If objForm Is Nothing Then objForm = New frmPostings()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Tools.RateSearch.SearchManualRates"

                    objForm = basFormUtilities.Forms.Find("frmRateSearch")
                    If objForm Is Nothing Then objForm = New frmRateSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Rate history windows are keyed by RateHistoryType: "Customer" here and "Carrier"
                ' below. Through these commands there is at most one window of each type.
                Case "Tools.RateSearch.CustomerRateHistory"

                    blnFound = False

                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmRateHistory AndAlso CType(objForm, frmRateHistory).RateHistoryType = "Customer" Then
                            blnFound = True
                            Exit For
                        End If
                    Next
                    If blnFound = False Then
                        objForm = New frmRateHistory("Customer")
                        ' A new window receives its type both through the constructor and through
                        ' the property that the lookup loop reads.
                        CType(objForm, frmRateHistory).RateHistoryType = "Customer"
                    End If
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Tools.RateSearch.CarrierRateHistory"

                    blnFound = False

                    For Each objForm In basFormUtilities.Forms
                        If TypeOf objForm Is frmRateHistory AndAlso CType(objForm, frmRateHistory).RateHistoryType = "Carrier" Then
                            blnFound = True
                            Exit For
                        End If
                    Next
                    If blnFound = False Then
                        objForm = New frmRateHistory("Carrier")
                        CType(objForm, frmRateHistory).RateHistoryType = "Carrier"
                    End If
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' OkCancelEnabled is set to False on every call, reused windows included. A
                ' calculator opened from the menu therefore shows those buttons off, whatever
                ' state a reused window was left in.
                Case "Tools.MileageCalculator"

                    objForm = basFormUtilities.Forms.Find("frmMileageCalculator")
                    If objForm Is Nothing Then objForm = New frmMileageCalculator()
                    CType(objForm, frmMileageCalculator).OkCancelEnabled = False
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' The system integration and sales rep payment windows are single-instance by form
                ' name.
                Case "Tools.SystemIntegration.ContactMapping"
                    objForm = basFormUtilities.Forms.Find("frmSystemIntegrationContactMapping")
                    If objForm Is Nothing Then objForm = New frmSystemIntegrationContactMapping()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Tools.SystemIntegration.ImportData"
                    objForm = basFormUtilities.Forms.Find("frmImportData")
                    If objForm Is Nothing Then objForm = New frmImportData()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Tools.SalesRepPayments.CreatePayments"
                    objForm = basFormUtilities.Forms.Find("frmSalesRepPaymentsCreate")
                    If objForm Is Nothing Then objForm = New frmSalesRepPaymentsCreate()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Tools.SalesRepPayments.Search"
                    objForm = basFormUtilities.Forms.Find("frmSalesRepPaymentSearch")
                    If objForm Is Nothing Then objForm = New frmSalesRepPaymentSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Contacts follow the New pattern. The active contact window's File.New also comes
                ' here through Directory.Contacts.New.
                Case "Directory.Contacts.New"

                    objForm = New frmContact()
                    objForm.MdiParent = Me : CType(objForm, frmContact).NewContact() : objForm.Show()

                Case "Directory.Contacts.Search"

                    objForm = basFormUtilities.Forms.Find("frmContactSearch")
                    If objForm Is Nothing Then objForm = New frmContactSearch()
                    ' ClearReturnForm runs on every call, including on a search window that was
                    ' already open. The menu path therefore always resets that state before the
                    ' window is shown.
                    CType(objForm, frmContactSearch).ClearReturnForm()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.Contacts.Groups"

                    objForm = basFormUtilities.Forms.Find("frmContactGroups")
                    If objForm Is Nothing Then objForm = New frmContactGroups()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Directory New commands open a fresh window with a blank record, and the matching
                ' Search commands reuse one window by name.
                Case "Directory.Airports.New"

                    objForm = New frmAirport()
                    objForm.MdiParent = Me : CType(objForm, frmAirport).NewAirport() : objForm.Show()

                Case "Directory.Airports.Search"

                    objForm = basFormUtilities.Forms.Find("frmAirportSearch")
                    If objForm Is Nothing Then objForm = New frmAirportSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.DistributionLists.New"

                    objForm = New frmDistributionList()
                    objForm.MdiParent = Me : CType(objForm, frmDistributionList).NewDistributionList() : objForm.Show()

                Case "Directory.DistributionLists.Search"

                    objForm = basFormUtilities.Forms.Find("frmDistributionListSearch")
                    If objForm Is Nothing Then objForm = New frmDistributionListSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.Employees.New"

                    objForm = New frmEmployee()
                    objForm.MdiParent = Me : CType(objForm, frmEmployee).NewEmployee() : objForm.Show()

                Case "Directory.Employees.Search"

                    objForm = basFormUtilities.Forms.Find("frmEmployeeSearch")
                    If objForm Is Nothing Then objForm = New frmEmployeeSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.Fleet.New"

                    objForm = New frmEquipment()
                    objForm.MdiParent = Me : CType(objForm, frmEquipment).NewEquipment() : objForm.Show()

                Case "Directory.Fleet.Search"

                    objForm = basFormUtilities.Forms.Find("frmEquipmentSearch")
                    If objForm Is Nothing Then objForm = New frmEquipmentSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' GL codes, bank accounts, charges, equipment types and payment terms each have a
                ' single window by name. File.New, File.Save, File.Delete and File.Undo on those
                ' windows call the window's own methods directly.
                Case "Directory.GLCodes"

                    objForm = basFormUtilities.Forms.Find("frmGLCodes")
                    If objForm Is Nothing Then objForm = New frmGLCodes()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.BankAccounts"

                    objForm = basFormUtilities.Forms.Find("frmBankAccounts")
                    If objForm Is Nothing Then objForm = New frmBankAccounts()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.Charges"

                    objForm = basFormUtilities.Forms.Find("frmCharges")
                    If objForm Is Nothing Then objForm = New frmCharges()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.EquipmentTypes"

                    objForm = basFormUtilities.Forms.Find("frmEquipmentTypes")
                    If objForm Is Nothing Then objForm = New frmEquipmentTypes()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.PaymentTerms"

                    objForm = basFormUtilities.Forms.Find("frmPaymentTerms")
                    If objForm Is Nothing Then objForm = New frmPaymentTerms()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.Rates.RateProfiles.New"

                    objForm = New frmRateProfile()
                    objForm.MdiParent = Me : CType(objForm, frmRateProfile).NewRateProfile() : objForm.Show()

                Case "Directory.Rates.RateProfiles.Search"

                    objForm = basFormUtilities.Forms.Find("frmRateProfileSearch")
                    If objForm Is Nothing Then objForm = New frmRateProfileSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.Rates.RateBases.New"

                    objForm = New frmRateBase()
                    objForm.MdiParent = Me : CType(objForm, frmRateBase).NewRateBase() : objForm.Show()

                Case "Directory.Rates.RateBases.Search"

                    objForm = basFormUtilities.Forms.Find("frmRateBaseSearch")
                    If objForm Is Nothing Then objForm = New frmRateBaseSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.ZipsPostCodes.New"

                    objForm = New frmZipCodes()
                    objForm.MdiParent = Me : CType(objForm, frmZipCodes).NewZipCode() : objForm.Show()

                Case "Directory.ZipsPostCodes.Search"

                    objForm = basFormUtilities.Forms.Find("frmZipCodesSearch")
                    If objForm Is Nothing Then objForm = New frmZipCodesSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                Case "Directory.WebUsers.New"

                    objForm = New frmWebUser()
                    objForm.MdiParent = Me : CType(objForm, frmWebUser).NewWebUser() : objForm.Show()

                Case "Directory.WebUsers.Search"

                    objForm = basFormUtilities.Forms.Find("frmWebUserSearch")
                    If objForm Is Nothing Then objForm = New frmWebUserSearch()
                    objForm.MdiParent = Me : objForm.Show() : objForm.Focus()

                ' Toggles the main menu through ShowHideMainMenu in this class.
                Case "Window.MainMenu"

                    Me.ShowHideMainMenu()

                ' LayoutMdi only rearranges this window's MDI children.
                Case "Window.ArrangeIcons"
                    Try
                        Me.LayoutMdi(MdiLayout.ArrangeIcons)
                    Catch ex As Exception
                        'Errors if no icons to arrange
                    End Try

                Case "Window.Cascade"
                    Try
                        Me.LayoutMdi(MdiLayout.Cascade)
                    Catch ex As Exception
                        'Errors if no windows open to cascade
                    End Try

                Case "Window.TileHorizontal"
                    Try
                        Me.LayoutMdi(MdiLayout.TileHorizontal)
                    Catch ex As Exception
                        'Errors if no windows open to tile
                    End Try
                ' The About box is modal and owned by this window. The Finally disposes it even if
                ' ShowDialog throws, and the outer Catch then reports the error.
                Case "Help.About"
                    Try
                        objForm = New frmAbout()
                        CType(objForm, frmAbout).ShowLogin = False
                        objForm.ShowDialog(Me)
                    Finally
                        objForm.Dispose()
                    End Try

                ' Online help passes a fixed location to Process.Start. If nothing can open it,
                ' the exception is shown by the outer Catch.
                Case "Help.OnlineHelp"

                    Process.Start("http://www.helpdesk.example/support.aspx")

                ' Every command string not matched above ends here. The exception is raised inside
                ' the outer Try, so the caller sees an error message containing the unknown
                ' command text rather than an exception, and nothing in the window changes.
                Case Else

                    Throw New Exception("Unhandled application function. :" & strFunction)

            End Select


        Catch ex As Exception
            ' ShowErrorMsg receives False for every error here, and the method then ends. Because
            ' of this Catch, callers cannot tell from a return value or an exception whether the
            ' command succeeded.
            basErrorHandler.ShowErrorMsg(ex, False)
            Exit Sub
        Finally
            ' Clearing objForm only drops this local reference. Windows opened as MDI children
            ' stay open and remain listed in this window's MdiChildren.
            objForm = Nothing
        End Try

    End Sub

#End Region

#End Region

End Class
