' Provides the public interface of the load invoice form, which edits one freight bill inside a
' load's data set. SetLoadInvoice creates the clsLoad object, finds the invoice row, sets
' read-only mode and binds the screen. The shared state is mobjLoad, mintLoadID and
' mintLoadInvoiceID. SaveLoadInvoice and CancelLoadInvoice both end by calling SetLoadInvoice with
' those same IDs to rebind the screen, while DeleteLoadInvoice saves the whole load and closes the
' form. For zip lookups, FindZipCode stores the target control name, and the search dialog writes
' its result back through the ZipCode property.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports BridaLin.ClientObjects
Imports BridaLin.Common

Partial Public Class frmLoadInvoice
    Inherits PRILAVEX.frmTFBase


#Region " Member Variables "

#End Region

#Region " Public Interface "

    ''' <summary>
    ''' Returns an empty string when the form was opened with a ReturnForm; otherwise the name
    ''' depends on the invoice type.
    ''' </summary>
    Public ReadOnly Property PolicyName() As String
        Get
            If Me.ReturnForm Is Nothing Then
                ' Option Compare Text makes this match case-insensitive, so "charge" also counts;
                ' any other value, including empty, gives "Carrier Invoice".
                If mstrLoadInvoiceType = "Charge" Then
                    Return "Customer Invoice"
                Else
                    Return "Carrier Invoice"
                End If
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property LoadID() As Integer
        Get
            Return mintLoadID
        End Get
    End Property

    Public ReadOnly Property LoadInvoiceID() As Integer
        Get
            Return mintLoadInvoiceID
        End Get
    End Property

    Public Property LoadForm() As System.Windows.Forms.Form
        Get
            LoadForm = mfrmLoadForm
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            mfrmLoadForm = Value
        End Set
    End Property

    Public Sub SaveLoadInvoice()
        Dim strMessage As String = Nothing
        Dim strValue As String = Nothing

        ' Errors are shown here and not passed on to the caller. A failed validation simply exits
        ' without saving.
        Try
            'Validate the screen contents
            If Not ValidateInvoice() Then Exit Sub

            'Update the load totals
            mobjLoad.SyncLoadTotals()

            'Remove any deleted records from the underlying data set
            mobjLoad.GetDeletedRecords()

            'Update the user-modifiable values in the underlying data table for each tab
            UpdateDataSetValues()

            'Save the load
            If Not mobjLoad.SaveLoad(False, True, True, strMessage, strValue) Then
                ' strMessage starts as Nothing, and in VB Nothing = "" is True, so a failure with
                ' no message gives the short text.
                If strMessage = "" Then
                    Throw New Exception("Save failed.")
                Else
                    Throw New Exception("Save failed for the following reason: " & vbCrLf & strMessage)
                End If
            End If

            'Update the screen with the underlying data table values
            Me.SetLoadInvoice(mintLoadID, mintLoadInvoiceID)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Confirms with the user, renews the load's write lock, removes the row, recalculates totals
    ''' and saves the entire load. The Finally block decides the form's outcome: it closes after a
    ''' successful delete and refreshes the UI in every other case.
    ''' </summary>
    Public Sub DeleteLoadInvoice()
        Dim objLoadInvoiceRow As DataRow = Nothing
        Dim strReadOnlyStatus As String
        Dim blnDeleted As Boolean

        Try
            blnDeleted = False

            'Throw an exception if the load has been saved by another user
            strReadOnlyStatus = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, mintLoadInvoiceScreenID, "LoadInvoice", basMain.pobjUser.UserInfo)
            If strReadOnlyStatus <> "" Then Throw New Exception(strReadOnlyStatus)

            'Get the freight bill row to be deleted
            objLoadInvoiceRow = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(mintLoadInvoiceScreenID)
            ' Rows.Find searches by the table's primary key using the screen ID, not
            ' mintLoadInvoiceID.
            If objLoadInvoiceRow Is Nothing Then Throw New Exception("Could not find selected freight bill in underlying data table.")

            'Verify the delete
            If MsgBox("Are you sure you want to delete this freight bill?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            'Renew the write lock for the underlying load
            Try
                ' A False return and a thrown error both end up in the single wrapped message
                ' below.
                If Not mobjLoad.RenewWriteLock Then
                    Throw New Exception("Renew lock failed.")
                End If
            Catch ex As Exception
                Throw New Exception("This invoice could not be deleted because of the following reason:" & vbCrLf & ex.Message)
            End Try

            'Delete the row
            objLoadInvoiceRow.Delete()

            'Flush the deleted records from the underlying data set
            mobjLoad.GetDeletedRecords()

            'Flush changes to the underlying data set
            mobjLoad.LoadDataSet.AcceptChanges()

            'Update the load totals
            mobjLoad.SyncLoadTotals()

            'Save the load
            Dim strMessage As String = Nothing
            Dim strValue As String = Nothing
            If Not mobjLoad.SaveLoad(False, True, True, strMessage, strValue) Then
                If strMessage = "" Then
                    Throw New Exception("Delete failed.")
                Else
                    Throw New Exception("Delete failed for the following reason: " & vbCrLf & strMessage)
                End If
            End If

            blnDeleted = True

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            objLoadInvoiceRow = Nothing
            ' Modified is cleared before Close only on success. Any earlier exit or error leaves
            ' the form open and refreshes it.
            If blnDeleted Then
                Me.Modified = False
                Me.Close()
            Else
                UpdateUI()
            End If
        End Try
    End Sub

    Public Sub CancelLoadInvoice()
        Try
            ' An ID of zero means no invoice was bound, so there is nothing to revert. Otherwise
            ' the lock is released and the last saved copy is reloaded.
            If mintLoadInvoiceID = 0 Then
                Me.Close()
            Else
                ' Cancelling an update--release lock and reload last copy from database
                mobjLoad.ReleaseWriteLock(True)
                Me.SetLoadInvoice(mintLoadID, mintLoadInvoiceID)
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    'Open the zip code search for the given zip code text box
    Private Sub FindZipCode(ByVal strCountry As String, ByVal strZipControlName As String)

        Dim frmSearch As New frmZipCodesSearch

        Try
            ' The target control name must be stored before the modal dialog opens, because the
            ' ZipCode setter reads it when the dialog returns a value.
            mstrZipControlName = strZipControlName
            frmSearch.Country = strCountry
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(basMain.pfrmMDIMain)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            frmSearch.Dispose()
        End Try

    End Sub

    'Selects the appropriate zip code text box to populate
    Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
        Set(ByVal Value As String)

            ' The country is replaced only when a non-blank one is supplied. Each Leave handler is
            ' called directly with Nothing arguments to run the same follow-up as leaving the
            ' field. Any other control name is ignored.
            If mstrZipControlName = "txtFreightForwarderZip" Then
                If Trim(strCountry) <> "" Then tfcouFreightForwarderCountry.Value = strCountry
                txtFreightForwarderZip.Text = Value
                txtFreightForwarderZip_Leave(Nothing, Nothing)
            ElseIf mstrZipControlName = "txtCODRemitToZip" Then
                If Trim(strCountry) <> "" Then tfcouCODRemitToCountry.Value = strCountry
                txtCODRemitToZip.Text = Value
                txtCODRemitToZip_Leave(Nothing, Nothing)
            End If

        End Set

    End Property

    Public Sub PrintLoadInvoice()
        ' Prints this invoice by its ID and type through the main MDI form.
        basMain.pfrmMDIMain.PrintLoadInvoices(mintLoadInvoiceID, mstrLoadInvoiceType, True)
    End Sub

    Public Sub SetLoadInvoice(ByVal intLoadID As Integer, ByVal intLoadInvoiceID As Integer)
        Dim objLoadInvoiceRow As DataRow = Nothing
        Dim blnFound As Boolean
        Dim strReadOnlyStatus As String

        Try
            'make sure the freight bill is not already open
            If intLoadInvoiceID <> 0 And intLoadInvoiceID <> Me.mintLoadInvoiceID Then
                Dim frmOpen As Form
                For Each frmOpen In basFormUtilities.Forms
                    If frmOpen.Name = "frmLoadInvoice" Then
                        If DirectCast(frmOpen, frmLoadInvoice).LoadInvoiceID = intLoadInvoiceID Then
                            Me.Dispose()
                            Throw New Exception("This freight bill is already open.")
                        End If
                    End If
                Next
            End If

            'make sure the associated load is not already open
            If intLoadID <> 0 And intLoadID <> Me.mintLoadID Then
                Dim frmOpen As Form
                For Each frmOpen In basFormUtilities.Forms
                    If frmOpen.Name = "frmLoad" Then
                        If DirectCast(frmOpen, frmLoad).LoadID = intLoadID Then
                            Throw New Exception( _
                            "This freight bill is associated with a load you already have open. Please access the freight bill from that load screen or close that load screen.")
                        End If
                    End If
                Next
            End If

            'create an instance of the load business object
            mobjLoad = New BridaLin.ClientObjects.clsLoad(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, False, False)
            ' The loop below reads LoadDataSet immediately afterwards, so setting LoadID is
            ' expected to fill the load's data.
            mobjLoad.LoadID = intLoadID

            'find the freight bill row in the load's invoice table
            blnFound = False
            For Each objLoadInvoiceRow In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                ' After Exit For, the loop variable still holds the matching row, and that row is
                ' what SetInvoiceDataRow binds. The comparison is late-bound under Option Strict
                ' Off.
                If objLoadInvoiceRow("LoadInvoiceID") = intLoadInvoiceID Then
                    blnFound = True
                    Exit For
                End If
            Next

            If Not blnFound Then
                Throw New Exception("Could not find freight bill in underlying data table.")
            End If

            ' The IDs are stored only after the row is found, so a failure leaves the previous
            ' values in place.
            mintLoadInvoiceID = intLoadInvoiceID
            mintLoadID = intLoadID

            'get readonly status of row selected
            If Not Me.IsReadOnly AndAlso mobjLoad.IsReadOnly Then
                strReadOnlyStatus = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadID, "Load", basMain.pobjUser.UserInfo)
                If strReadOnlyStatus <> "" Then MsgBox(strReadOnlyStatus, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)

                Me.IsReadOnly = True
            End If

            'Initialize the User Interface -- load the data
            Me.SetInvoiceDataRow(objLoadInvoiceRow, mobjLoad)

            Me.Modified = False
        Catch ex As Exception
            Throw ex
        Finally
            objLoadInvoiceRow = Nothing
            ' UpdateUI runs on both success and failure, after the caller receives any exception.
            UpdateUI()
        End Try
    End Sub
#End Region
End Class
