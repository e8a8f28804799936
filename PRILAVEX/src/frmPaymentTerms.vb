' Maintains payment terms records: a list view shows every record, two fields edit the description
' and number of days, and a remote lookups service loads, saves and deletes them. GetPaymentTerms
' fills the list and picks a row, and the selection handler copies that row into the fields and
' into mintPaymentTermsID. That field is the shared state: zero means an unsaved new record, and
' any other value is the record that save and delete act on. The Modified and Populating flags
' drive UpdateUI, which sets menu functions and locks the list while edits are pending.
Option Compare Text

Imports System.Windows.Forms
Imports PRILAVEX.basMain
Imports PRILAVEX.basErrorHandler

Public Class frmPaymentTerms
    Inherits PRILAVEX.frmTFBase

    ' Constructor
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs after InitializeComponent because it uses the designer-created list view and
        ' fields.
        InitializeForm()

    End Sub

    ' Private Members
    Private mintPaymentTermsID As Integer


#Region " TFBase "
    ' TFBase overrides

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Payment Terms"
        End Get
    End Property


    ''' <summary>
    ''' Runs the base initialization first, then clears Modified, builds the columns and loads the
    ''' list. Errors are shown rather than thrown, so the constructor still finishes.
    ''' </summary>
    Public Overloads Sub InitializeForm()

        Dim dsLookups As DataSet

        Try
            TFInitializeForm()

            Modified = False

            'Get the data we need to fill the form  
            dsLookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetChargeTypes(pRequestSettings)

            ' Set up column headers
            SetupColumnHeaders()

            ' Fill the list
            GetPaymentTerms()

        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            ' dsLookups stays Nothing if the service call threw before assigning it.
            If dsLookups IsNot Nothing Then dsLookups.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' With no row selected, the record being edited is new, so the fields are just cleared.
    ''' Otherwise the selection handler is called directly to reload the fields from the row held in
    ''' the list, which discards the edits without asking the server again.
    ''' </summary>
    Public Sub CancelPaymentTerms()

        Dim objEventArgs As System.EventArgs

        Try

            objEventArgs = New System.EventArgs

            If tflvwPaymentTerms.SelectedItems.Count = 0 Then
                ' New Payment Terms, Clear out Fields.
                ClearFields(Me)
                Me.Modified = False
                UpdateUI()

            Else
                tflvwPaymentTerms_SelectedIndexChanged(tflvwPaymentTerms, objEventArgs)

            End If

        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            objEventArgs = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' The first argument of each column matches the DataTable column names that the selection
    ''' handler reads back.
    ''' </summary>
    Private Sub SetupColumnHeaders()

        Try
            With tflvwPaymentTerms
                .TFClear()
                .TFAddColumn("PaymentTermsDescription", "Description", 100, HorizontalAlignment.Left)
                .TFAddColumn("NumberOfDays", "# of Days", 80, HorizontalAlignment.Center, "Integer")
                .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left)
                .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
            End With
        Catch ex As Exception
            ShowErrorMsg(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Reloads the list from the service and selects the first row, which fills the fields through
    ''' the selection handler. An empty result clears the fields and resets mintPaymentTermsID to 0,
    ''' so UpdateUI disables Delete.
    ''' </summary>
    Private Sub GetPaymentTerms()

        Dim objPaymentTerms As DataTable
        Dim blnOldPopulating As Boolean

        Try
            ' The previous value is restored in Finally rather than set to False, so a caller that
            ' was already populating stays so.
            blnOldPopulating = Populating
            Populating = True

            Cursor.Current = Cursors.WaitCursor
            objPaymentTerms = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetPaymentTerms(basMain.pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, "", pobjUser.UserName).Tables(0)

            With tflvwPaymentTerms
                ' Set up column headers
                SetupColumnHeaders()

                ' Add Data
                .SetDataTable(objPaymentTerms, New String() {"PaymentTermsID"})

                If .Items.Count > 0 Then
                    .PickItem(0)

                Else
                    ClearFields(Me)
                    Me.Modified = False
                    mintPaymentTermsID = 0
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            If objPaymentTerms IsNot Nothing Then objPaymentTerms.Dispose()
            Cursor.Current = Cursors.Default
            Populating = blnOldPopulating
            UpdateUI()
        End Try

    End Sub


    ''' <summary>
    ''' Deletes the record named by mintPaymentTermsID after a confirmation that defaults to No. The
    ''' list is reloaded whether or not the delete succeeds. A failure is then raised and shown by
    ''' the handler below.
    ''' </summary>
    Public Sub DeletePaymentTerms()

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Exit Sub inside Try still runs Finally, so the wait cursor is reset and UpdateUI
            ' runs.
            if MsgBox("Are you sure you want to delete these payment terms?", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                pstrMsgBoxTitle) = MsgBoxResult.No Then _
                Exit Sub

            If CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).DeletePaymentTerms( _
                pRequestSettings, _
                pobjUser.CompanyID, _
                pobjUser.SubscriberID, _
                mintPaymentTermsID, _
                pobjUser.UserName) _
            Then
                ' Payment terms record successfully deleted.

                ' Now get new list values
                GetPaymentTerms()

            Else
                ' Try to refresh the data in the listview,
                ' just in case the error was due to duplicate
                ' data entry, and the user saved without changing
                ' the record.
                GetPaymentTerms()

                ' Payment terms record deletion failed. 
                Throw New Exception("An error occurred deleting payment terms.")

            End If


        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
            UpdateUI()
        End Try

    End Sub

#End Region


#Region " Form Behavior "
    ''' <summary>
    ''' Delete needs a loaded record with a nonzero ID. Save needs pending edits, and neither Save
    ''' nor Delete is offered when the form is read-only.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Try
            With pfrmMDIMain
                .SetApplicationFunction("File.New", Not Modified)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", mintPaymentTermsID <> 0 And Not IsReadOnly)
            End With

            MyBase.UpdateUI()

            ' The fields can be edited while a record is open or selected. The list is disabled
            ' while Modified, so the user cannot switch rows and lose edits.
            txtPaymentTermsDescription.Enabled = Modified Or (tflvwPaymentTerms.SelectedItems.Count > 0)
            tfdecNumberOfDays.Enabled = Modified Or (tflvwPaymentTerms.SelectedItems.Count > 0)
            tflvwPaymentTerms.Enabled = Not Modified

        Catch ex As Exception
            ShowErrorMsg(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Asks before discarding edits. Setting the ID to 0 marks the record as new, and setting
    ''' Modified to True enables Save and locks the list.
    ''' </summary>
    Public Sub NewPaymentTerms()

        Try
            ' Abandon Changes?
            If Modified Then
                If MsgBox("Abandon Changes?", _
                    MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                    pstrMsgBoxTitle) = MsgBoxResult.No Then _
                    Exit Sub
            End If

            mintPaymentTermsID = 0
            ClearFields(Me)
            Me.Modified = True
            UpdateUI()

            txtPaymentTermsDescription.Focus()

        Catch ex As Exception
            ShowErrorMsg(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Sends the ID, which is 0 for a new record, and receives the saved record's ID. The list is
    ''' then reloaded and that ID is picked, so the saved row ends up selected and its values come
    ''' back from the server.
    ''' </summary>
    Public Sub SavePaymentTerms()

        Dim intPaymentTermsID As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            With CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)
                If txtPaymentTermsDescription.Text = "" Then _
                    Throw New Exception("Payment terms description is required.")

                intPaymentTermsID = .SavePaymentTerms( _
                    pRequestSettings, _
                    pobjUser.CompanyID, _
                    pobjUser.SubscriberID, _
                    mintPaymentTermsID, _
                    txtPaymentTermsDescription.Text.Trim, _
                    CType(tfdecNumberOfDays.Value, Integer), _
                    pobjUser.UserName)

                GetPaymentTerms()

                ' The ID is passed as a string because the list is keyed on the PaymentTermsID
                ' column given to SetDataTable.
                tflvwPaymentTerms.PickItem(CStr(intPaymentTermsID))
            End With


        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region


#Region " lvw Events "

    ''' <summary>
    ''' Acts only when exactly one row is selected, so a cleared selection leaves the fields as they
    ''' are. Nz supplies an empty text or 0 for null columns.
    ''' </summary>
    Private Sub tflvwPaymentTerms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwPaymentTerms.SelectedIndexChanged
        Dim drwPaymentTerms As DataRow

        Try
            If tflvwPaymentTerms.SelectedItems.Count = 1 Then

                ' Populating is raised while the fields are written, and Modified is cleared
                ' afterwards, so loading a row leaves the form unedited.
                Populating = True

                drwPaymentTerms = tflvwPaymentTerms.GetItem(tflvwPaymentTerms.SelectedItems(0).Tag)

                txtPaymentTermsDescription.Text = Nz(drwPaymentTerms.Item("PaymentTermsDescription"))
                tfdecNumberOfDays.Value = Nz(drwPaymentTerms.Item("NumberOfDays"), 0)
                mintPaymentTermsID = Nz(drwPaymentTerms.Item("PaymentTermsID"), 0)

                Me.Modified = False
                Populating = False

                UpdateUI()

            End If

        Catch ex As Exception
            ShowErrorMsg(ex)
        End Try

    End Sub

#End Region

#Region " Form Handling "

    ''' <summary>
    ''' Keeps equal side margins and 8-pixel gaps around the panel. For example, a client area of
    ''' 600 by 400 with the list at left 8, top 8 and a panel 60 high gives a list 584 wide and 316
    ''' high (400 - 8 - 60 - 8 - 8). The panel top is then 332, which leaves 8 pixels below it.
    ''' Resize errors are ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                tflvwPaymentTerms.Width = Me.ClientSize.Width - (tflvwPaymentTerms.Left * 2)

                panPaymentTerms.Width = tflvwPaymentTerms.Width
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                tflvwPaymentTerms.Height = Me.ClientSize.Height - 8 - panPaymentTerms.Height - 8 - tflvwPaymentTerms.Top

                panPaymentTerms.Top = tflvwPaymentTerms.Top + tflvwPaymentTerms.Height + 8
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
