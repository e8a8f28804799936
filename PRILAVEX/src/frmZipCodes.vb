' Lets the user create, load, edit, save and delete one zip/post code record (country, code, city,
' state) through the remote IZipCodes service. The pair mstrCountry/mstrZipCode is the key of the
' loaded record, and an empty mstrZipCode means nothing is loaded or a new record is being
' entered. The ZipCode default property is the single load path: Save, Cancel and, presumably, the
' search form assign it to fetch a record and fill the controls. UpdateUI then derives the menu
' commands and control enabling from that key together with Modified and DeadScreen. Option
' Compare Text makes the key comparisons case-insensitive.
Option Compare Text

Imports BridaLin

Friend Class frmZipCodes
    Inherits frmTFBase

    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Public ReadOnly Property PolicyName() As String
        Get
            PolicyName = "Zip/Post Codes"

        End Get
    End Property

    Private Sub InitializeForm()
        Try
            TFInitializeForm()
            ' The screen starts dead with no key, so UpdateUI disables every control until New or
            ' a load.
            DeadScreen = True
            mstrZipCode = ""
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            Call UpdateUI()
        End Try
    End Sub

    Public Sub CancelZipcode()
        If mstrZipCode = "" Then
            Me.Close()
        Else
            Modified = False
            ' Reassigning the current key reloads it from the service and discards edits; because
            ' the value and country are unchanged, the duplicate-open check is skipped.
            ZipCode(mstrCountry) = mstrZipCode
            UpdateUI()
        End If
    End Sub

    Public Sub NewZipCode()

        Try
            If Modified Then If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            ' Clearing the key right after the fields lets UpdateUI enable the zip code and
            ' country boxes for entry.
            ClearFields(Me)
            mstrZipCode = ""
            DeadScreen = False
            Me.AddNew = True
            Modified = True
            Populating = False
            Me.tfcouCountry.Value = pobjUser.DefaultCountry
            UpdateUI()

            txtZipCode.Focus()

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        End Try
    End Sub

    Public Sub OpenZipCode()
        Dim frmSearch As frmZipCodesSearch
        Try

            If Modified Then If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub


            frmSearch = basFormUtilities.Forms.Find("frmZipCodesSearch")
            If frmSearch Is Nothing Then frmSearch = New frmZipCodesSearch
            ' ShowDialog cannot show a form that is already visible, so a reused search form is
            ' hidden first.
            frmSearch.Visible = False
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)

        End Try
    End Sub

    Public Sub SaveZipCode()
        Dim strNewCode As String
        Try
            Cursor.Current = Cursors.WaitCursor
            If Trim(txtZipCode.Text) = "" Then Throw New Exception("Zip code required.")
            If Trim(txtCity.Text) = "" Then Throw New Exception("City required.")
            If Trim(txtState.Text) = "" Then Throw New Exception("State required.")
            If Trim(tfcouCountry.Value) = "" Then Throw New Exception("Country required.")

            ' On success, a non-empty returned code is assigned to ZipCode, which reloads the
            ' saved record and clears Modified; an empty result leaves the form as it is.
            strNewCode = CType(pobjRemotingHelper.GetObject(GetType(IZipCodes)), IZipCodes).SaveZipCode(pRequestSettings, Me.AddNew, pobjUser.CompanyID, tfcouCountry.Value,
                                                                                                      Trim(txtZipCode.Text), Trim(txtCity.Text), Trim(txtState.Text))

            If strNewCode <> "" Then Me.ZipCode(tfcouCountry.Value) = strNewCode


        Catch ex As Exception
            Call ShowErrorMsg(ex, False) 'do not throw again
        Finally
            Cursor.Current = Cursors.Default
            Call UpdateUI()
        End Try
    End Sub

    Public Overrides Sub UpdateUI()

        Try
            ' AddNew is true only with no loaded key and pending edits; right after NewZipCode,
            ' mstrZipCode is "" and Modified is True, so AddNew is True and Delete is disabled.
            Me.AddNew = mstrZipCode = "" And Modified
            With pfrmMDIMain
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", mstrZipCode <> "" And Not IsReadOnly)
            End With
            MyBase.UpdateUI()
            ' Example: on a dead screen with no key, "" <> "" is False and Not True is False, so
            ' all controls are disabled.
            SetControlsEnabled(Me, mstrZipCode <> "" Or Not DeadScreen)
            ' Code and country form the record key, so they stay editable only while no record is
            ' loaded.
            SetControlsEnabled(txtZipCode, txtZipCode.Enabled And mstrZipCode = "")
            SetControlsEnabled(tfcouCountry, tfcouCountry.Enabled And mstrZipCode = "")

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub DeleteZipCode()
        Try
            ' DefaultButton2 makes No the default answer.
            If MsgBox("Are you sure you want to delete this zip code?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle), pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' The form closes only when the service returns True; otherwise it stays open.
            If CType(pobjRemotingHelper.GetObject(GetType(IZipCodes)), IZipCodes).DeleteZipCode(pRequestSettings, pobjUser.CompanyID, mstrCountry, mstrZipCode) Then
                Modified = False
                Me.Close()
            End If

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ' NOTE: ALL VARS Are PRIVATE or Marked mstr so do not share names.
    Private mstrCountry As String
    Private mstrZipCode As String

    Default Public Property ZipCode(ByVal strCountry As String) As String

        Get
            ' A different country yields "", so the duplicate scan in the setter matches only
            ' forms holding the same country and code.
            If strCountry = mstrCountry Then Return mstrZipCode
            Return ""
        End Get
        Set(ByVal Value As String)

            Dim dt As DataTable

            Try
                Dim frm As Form

                ' Search for another open zip/post code record
                If Value <> "" And (Value <> mstrZipCode Or strCountry <> mstrCountry) Then
                    For Each frm In basFormUtilities.Forms
                        If TypeOf frm Is frmZipCodes Then
                            If CType(frm, frmZipCodes).ZipCode(strCountry) = Value Then
                                ' The form is disposed before throwing, so a duplicate request
                                ' leaves no second form for that record; the exception is shown by
                                ' the handler below.
                                Dispose()
                                Throw New Exception("This zip/post code record is already open.")
                            End If
                        End If
                    Next
                End If

                Populating = True
                Me.AddNew = False
                Cursor.Current = Cursors.WaitCursor

                dt = CType(pobjRemotingHelper.GetObject(GetType(IZipCodes)), IZipCodes).GetZipCode(pRequestSettings, pobjUser.CompanyID, strCountry, Value).Tables(0)

                ' A missing record clears the key and kills the screen instead of raising an
                ' error.
                If dt.Rows.Count = 0 Then
                    mstrZipCode = ""
                    mstrCountry = ""
                    DeadScreen = True
                Else
                    mstrCountry = strCountry
                    mstrZipCode = Value
                    tfcouCountry.Value = dt.Rows(0).Item("Country").ToString
                    txtZipCode.Text = dt.Rows(0).Item("ZipCode").ToString
                    txtCity.Text = dt.Rows(0).Item("City").ToString
                    txtState.Text = dt.Rows(0).Item("State").ToString
                    DeadScreen = False
                End If

                Modified = False

            Catch ex As Exception
                Call ShowErrorMsg(ex, False)
            Finally
                Populating = False
                UpdateUI()
                ' dt stays Nothing when the failure occurs before the fetch, hence the check.
                If Not dt Is Nothing Then dt.Dispose()
                Cursor.Current = Cursors.Default
            End Try

        End Set
    End Property

    ''' <summary>
    ''' The empty override means the base implementation does not run for this form.
    ''' </summary>
    Protected Overrides Sub UpdateDefaultButton()

    End Sub

End Class
