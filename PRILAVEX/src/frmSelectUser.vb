''' <summary>
''' Builds a pick list of users for the current company and subscriber, with an "**Unassigned**"
''' entry first, and returns the chosen entry's ID and value once the dialog closes. The constructor
''' must run InitializeComponent before SetDataTableForSubscriberID, because loading fills cboUsers.
''' The OK and Cancel links only set DialogResult.
''' </summary>
Public Class frmSelectUser
    Inherits frmTFBase
    Private mstrContextType As String
    Public Sub New(Optional ByVal strContextType As String = "SubscriberLogin")
        MyBase.New()
        mstrContextType = strContextType
        'This call is required by the Windows Form Designer.
        Call InitializeComponent()
        Call SetDataTableForSubscriberID()
    End Sub
    ''' <summary>
    ''' Throws if nothing is selected.
    ''' </summary>
    Public ReadOnly Property SubscriberLoginID() As Integer
        Get
            Return CType(cboUsers.SelectedItem, basStringUtils.ComboItem).ID
        End Get
    End Property
    ''' <summary>
    ''' Reads the same item ID as SubscriberLoginID, which is filled from the SubscriberLoginID
    ''' column.
    ''' </summary>
    Public ReadOnly Property SubscriberID() As Integer
        Get
            Return CType(cboUsers.SelectedItem, basStringUtils.ComboItem).ID
        End Get
    End Property
    Public ReadOnly Property SubscriberName() As String
        Get
            Return CType(cboUsers.SelectedItem, basStringUtils.ComboItem).Value
        End Get
    End Property
    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        ' On a form shown with ShowDialog, setting DialogResult closes it and returns this value
        ' to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub SetDataTableForSubscriberID()
        Dim objRemObject As BridaLin.IUsers
        Dim objDataSet As DataSet
        Dim objDataTable As DataTable
        Dim objRow As DataRow
        Dim objComboItem As basStringUtils.ComboItem
        Dim strText As String
        Try
            objRemObject = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IUsers,BridaLin")), BridaLin.IUsers)
            objDataSet = objRemObject.GetUsers(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, True)
            objDataTable = objDataSet.Tables(0)
            objComboItem = New basStringUtils.ComboItem("**Unassigned**", "-1")
            Call cboUsers.Items.Add(objComboItem)
            For Each objRow In objDataTable.Rows
                ' The first and last names are joined with one space, so "Ann" and "Lee" become
                ' "Ann Lee".
                strText = objRow.Item("FirstName") & " " & objRow.Item("LastName")
                objComboItem = New basStringUtils.ComboItem(strText, CInt(objRow.Item("SubscriberLoginID")))
                Call cboUsers.Items.Add(objComboItem)
            Next
            ' The "**Unassigned**" entry is selected by default, so the properties never hit an
            ' empty selection after a successful load.
            cboUsers.SelectedIndex = 0
        Catch objException As Exception
            Call basErrorHandler.ShowErrorMsg(objException, False)
            ' If the failure comes after some rows were added, those rows stay. The placeholder is
            ' added only when the list is empty, so index 0 always exists.
            If cboUsers.Items.Count = 0 Then
                Call cboUsers.Items.Add(New basStringUtils.ComboItem("**Unassigned**", "-1"))
            End If
            cboUsers.SelectedIndex = 0
        Finally
            If Not objDataTable Is Nothing Then
                Call objDataTable.Dispose()
            End If
            objRow = Nothing
        End Try
    End Sub

End Class
