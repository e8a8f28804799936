' Edits a sales rep record that is tied to an employee, loading and saving it through the remote
' BridaLin service interfaces. The employee ID and sales rep ID fields work with the base form's
' Populating, Modified, AddNew and DeadScreen flags to hold the form's state. Every load or action
' ends by calling UpdateUI, which enables the main window's File commands from that state. To add
' a new rep, EmployeeID must be set before NewSalesRep, because NewSalesRep refuses to run while
' the employee ID is zero. Saving assigns the returned ID to SalesRepID, which reloads the record.
Option Compare Text

Imports System.ComponentModel
Imports System.Windows.Forms
Imports PRILAVEX.basErrorHandler

Public Class frmSalesRep
    Inherits frmTFBase

#Region "Programming Notes"
    ' NOTES:
    '  - THE OPEN RECORD SCREEN SHOULD BE LOADED AS MODAL.  THIS WILL ENSURE THAT NO CODE IN THE 
    '    CALLING FUNCTION EXECUTES UNTIL THE OPEN SCREEN HAS FINISHED.
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before InitializeForm runs the base
    ''' setup and UpdateUI.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Sales Reps"
        End Get
    End Property

    ''' <summary>
    ''' Stores the ID, fetches the employee and copies EmployeeName into the name box; on any
    ''' failure the ID is reset to 0, which later makes NewSalesRep refuse to add a record.
    ''' </summary>
    Public WriteOnly Property EmployeeID() As Integer
        Set(ByVal Value As Integer)

            Dim objEmployees As BridaLin.IEmployees
            Dim objItem As DataRow
            Dim objITable As DataTable

            Try

                Cursor.Current = Cursors.WaitCursor

                'Retrieve record from server
                mintEmployeeID = Value

                objEmployees = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEmployees,BridaLin"))
                objITable = objEmployees.GetEmployee(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

                ' check for a record
                If objITable.Rows.Count = 0 Then
                    ' An empty result is turned into an exception so the Catch below resets the
                    ' stored employee ID.
                    Throw New Exception("Employee record not found.")
                End If
                objItem = objITable.Rows(0)

                Populating = True
                With objItem
                    txtSalesRepName.Text = Nz(.Item("EmployeeName"))
                End With

            Catch e As Exception
                mintEmployeeID = 0
                ShowErrorMsg(e, False)
            Finally

                Populating = False
                ' Cleared even on success, so filling in the name does not count as a user edit.
                Modified = False

                Cursor.Current = System.Windows.Forms.Cursors.Default

                objItem = Nothing
                ' The table is still Nothing if the remote call threw before returning.
                If Not objITable Is Nothing Then
                    objITable.Dispose()
                End If

                Call UpdateUI()

            End Try

        End Set
    End Property

    Private mintEmployeeID As Integer
    Private mintSalesRepID As Integer
    ''' <summary>
    ''' The setter checks for a duplicate open form, then loads the rep and fills the name and
    ''' comments; a failed load leaves the ID at 0 and the screen dead.
    ''' </summary>
    Public Property SalesRepID() As Integer
        Get
            SalesRepID = mintSalesRepID
        End Get
        Set(ByVal Value As Integer)
            Dim objITable As DataTable
            Dim objItem As DataRow
            Dim f As Form

            Try

                ' The duplicate check is skipped for 0 and for a reload of the current ID, as
                ' CancelSalesRep and SaveSalesRep do when the ID is unchanged.
                If Value <> 0 And Not (Value = mintSalesRepID) Then

                    ' check to see if the record is already being used in another instance of the page
                    For Each f In basFormUtilities.Forms
                        ' Option Compare Text makes this name match case-insensitive; this form
                        ' also matches, but its own ID cannot equal Value here.
                        If f.Name = "frmSalesRep" Then
                            If CType(f, frmSalesRep).SalesRepID = Value Then
                                ' The form is disposed before throwing, and the Catch and Finally
                                ' below still run.
                                Dispose()
                                Throw New Exception("This Sales Rep is already open.")
                            End If
                        End If
                    Next f
                End If

                Cursor.Current = Cursors.WaitCursor

                Dim objSalesRep As BridaLin.ISalesReps
                objSalesRep = basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISalesReps,BridaLin"))

                objITable = objSalesRep.GetSalesRep(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value).Tables(0)

                ' check for a record
                If objITable.Rows.Count = 0 Then
                    Throw New Exception("Sales rep record not found.")
                End If

                objItem = objITable.Rows(0)
                ' The ID is assigned only after a row is found, so a failed lookup never records
                ' the new ID.
                mintSalesRepID = Value

                With objItem

                    ' update UI
                    Populating = True
                    txtSalesRepName.Text = Nz(.Item("SalesRepName"))
                    txtComments.Text = Nz(.Item("Comments"))
                    AddNew = False
                    Modified = False

                End With

            Catch e As Exception
                mintSalesRepID = 0
                ShowErrorMsg(e, False)
            Finally

                Populating = False
                ' For example, a lookup that returns no rows throws, the Catch zeroes the ID, and
                ' the screen becomes dead.
                DeadScreen = (mintSalesRepID = 0)

                Cursor.Current = System.Windows.Forms.Cursors.Default

                f = Nothing
                objItem = Nothing
                If Not objITable Is Nothing Then
                    objITable.Dispose()
                End If

                Call UpdateUI()

            End Try

        End Set
    End Property

    ''' <summary>
    ''' Keeps the typed name across ClearFields, and marks the form as new and modified so Save is
    ''' enabled while the rep ID is 0.
    ''' </summary>
    Public Sub NewSalesRep()

        Dim strTemp As String

        Try

            If mintEmployeeID = 0 Then
                Throw New Exception("Cannot add sales rep record without creating employee record first.")
            End If

            ' save the name
            strTemp = txtSalesRepName.Text

            ClearFields(Me)

            ' refresh the name
            txtSalesRepName.Text = strTemp

            AddNew = True
            Modified = True
            mintSalesRepID = 0
            DeadScreen = False

        Catch e As Exception

            DeadScreen = True
            ShowErrorMsg(e, False)

        Finally

            Call UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Asks before discarding edits, then shows a search form modally with this form as its
    ''' ReturnForm, reusing an existing search form if one is found.
    ''' </summary>
    Public Sub OpenSalesRep()

        Dim objForm As Form

        Try

            ' make sure they want to leave this record
            If Modified() Then
                If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = vbNo Then
                    Exit Sub
                End If
            End If

            ' Dim a new instance of the open screen for this screen
            objForm = CType(basFormUtilities.Forms.Find("frmSalesRepSearch"), frmSalesRepSearch)
            If objForm Is Nothing Then objForm = New frmSalesRepSearch
            ' ShowDialog fails on a form that is already visible, so a reused form is hidden
            ' first.
            objForm.Visible = False
            CType(objForm, frmSalesRepSearch).ReturnForm = Me
            objForm.ShowDialog(pfrmMDIMain)

        Catch e As Exception
            ShowErrorMsg(e, False)
        End Try

    End Sub


    Public Sub SaveSalesRep()

        Try

            Cursor.Current = Cursors.WaitCursor

            Dim objSalesReps As BridaLin.ISalesReps
            objSalesReps = basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISalesReps,BridaLin"))

            ' Only the trimmed comments are sent with the IDs. The returned ID goes through the
            ' SalesRepID setter, which reloads the record and clears Modified and AddNew.
            SalesRepID = objSalesReps.SaveSalesRep(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintEmployeeID, mintSalesRepID, Trim(txtComments.Text), pobjUser.UserName)

        Catch e As Exception
            ShowErrorMsg(e, False)
        Finally
            Call UpdateUI()
        End Try


    End Sub

    ''' <summary>
    ''' An unsaved new record simply closes the form. Otherwise, assigning the current ID again
    ''' reloads it from the server and drops the edits.
    ''' </summary>
    Public Sub CancelSalesRep()

        If mintSalesRepID = 0 Then
            Me.Close()
            Exit Sub
        End If

        Modified = False
        SalesRepID = mintSalesRepID
        Call UpdateUI()

    End Sub

    Public Sub DeleteSalesRep()

        Try

            If MsgBox("Are you sure you want to delete this sales rep?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = vbNo Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Dim objSalesReps As BridaLin.ISalesReps
            objSalesReps = basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISalesReps,BridaLin"))

            ' The form closes only when the service returns True; False leaves it open with no
            ' message.
            If objSalesReps.DeleteSalesRep(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintSalesRepID, pobjUser.UserName) Then
                Modified = False
                Me.Close()
            End If

        Catch e As Exception
            ShowErrorMsg(e, False)
        Finally
            Call UpdateUI()
            ' Finally runs even after the Exit Sub above, so the cursor is always reset.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub InitializeForm()

        Try
            ' run the base form load function which sets toolbar, security & controls
            MyBase.TFInitializeForm()

            ' set "control" variables
            DeadScreen = True
            mintSalesRepID = 0
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Call UpdateUI()
        End Try
    End Sub


    ''' <summary>
    ''' New, Open and Print are always off. Save needs unsaved edits on a writable form, Undo needs
    ''' edits, and Delete needs a loaded record on a writable form.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Try

            With basMain.pfrmMDIMain

                .SetApplicationFunction("File.New", False)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", mintSalesRepID <> 0 And Not IsReadOnly)

            End With

            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Set on the first activation so that the focus moves to the comments box only once.
    ''' </summary>
    Private mbActivated As Boolean

    Private Sub frmSalesRep_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If mbActivated = True Then Return
        mbActivated = True

        txtComments.Focus()
    End Sub
End Class
