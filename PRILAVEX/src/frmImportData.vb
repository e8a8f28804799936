Option Compare Text

Public Class frmImportData
    Inherits frmTFBase

    ''' <summary>
    ''' Zero means no import is picked; btnBrowse refuses to open the file dialog while it is zero.
    ''' </summary>
    Private mintDataImportID As Integer
    Private mstrDataImportDescription As String
    Private mstrDataImportFileLocation As String

    ''' <summary>
    ''' InitializeComponent must run first because InitializeForm sets up the listview that it
    ''' creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()

        'configures columns for the listview
        SetupColumnHeaders()

        'loads the available data imports
        PopulateDataImports()
    End Sub

    Private Sub SetupColumnHeaders()

        'configures columns
        With tflvwImportData
            .TFClear()
            .TFAddColumn("DataImportID", "ID", 3, HorizontalAlignment.Left, "ID")
            .TFAddColumn("DataImportType", "Import Type", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("DataImportDescription", "Import Description", 80, HorizontalAlignment.Center, "")
        End With

    End Sub

    Private Sub PopulateDataImports()

        Dim dsDataImports As DataSet

        Try

            'get data imports
            dsDataImports = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemIntegration,BridaLin")), BridaLin.ISystemIntegration).GetDataImports(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName)

            'check for values
            If dsDataImports.Tables("DataImportsDetail").Rows.Count = 0 Then
                ' An empty table is routed into the Catch, so SetDataTable is skipped and the list
                ' keeps only its column headers.
                Throw New Exception("No Available Data Imports Found.")
            End If

            'configures columns and inserts data
            tflvwImportData.SetDataTable(dsDataImports.Tables("DataImportsDetail"), "DataImportID")

        Catch ex As Exception
            'report the error
            ShowErrorMsg(ex, False)
        Finally
            ' dsDataImports stays Nothing if the remote call throws before assignment, hence the
            ' check before Dispose.
            If Not dsDataImports Is Nothing Then
                dsDataImports.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' With a 292x232 client area the frame height is 232 - 8 - 4 = 220, the list height is 220 - 5
    ''' - 77 - 5 - 8 = 125, and the panel top is 8 + 125 + 5 = 138.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            ' Errors raised while laying out child controls are swallowed, so a resize never
            ' interrupts the user.
            MyBase.OnResize(e)

            'resize child objects on X axis
            If ResizeFormWidth >= Me.MinimumSize.Width Then

                '-----------------------
                'Frames
                '-----------------------
                fraMain.Width = ClientRectangle.Width - fraMain.Left - 8

                '-----------------------
                'List Views
                '-----------------------
                tflvwImportData.Width = fraMain.Width - 2 - tflvwImportData.Left

                '-----------------------
                'Panels
                '-----------------------
                panMain.Width = fraMain.Width - 5 - panMain.Left

            End If

            'resize child objects on Y axis
            If ResizeFormHeight >= Me.MinimumSize.Height Then

                '-----------------------
                'Frames
                '-----------------------
                fraMain.Height = ClientRectangle.Height - 8 - fraMain.Top

                '-----------------------
                'List Views
                '-----------------------
                tflvwImportData.Height = fraMain.Height - 5 - panMain.Height - 5 - tflvwImportData.Top

                '-----------------------
                'Panels
                '-----------------------
                panMain.Top = tflvwImportData.Top + tflvwImportData.Height + 5

            End If

        Catch ex As Exception
            'do nothing
        End Try

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Dim objFileExplorer As New OpenFileDialog

        Try
            'picks the item so we know what we're looking at
            PickItem()

            'validates to make sure that it is not add
            If Nz(mintDataImportID).ToString = "0" Then
                'clears upload text box with info
                txtUploadFile.Text = ""

                'throws excepiton so user knows where to go
                Throw New Exception("You must pick a data import type to upload a file")

            End If

            'limits the file options to txt files
            objFileExplorer.Filter = "Text files (*.txt)|*.txt|All files|*.*"

            'opens browse screen
            If objFileExplorer.ShowDialog() = DialogResult.OK Then
                ' Only a confirmed pick calls Modify; cancelling exits before the text box or
                ' stored path change, so the previous file is kept.
                Modify()
            Else
                'gets out of click routine
                Exit Sub
            End If

            'puts information into screen
            txtUploadFile.Text = objFileExplorer.FileName.ToString

            'put the file location into a variable
            mstrDataImportFileLocation = objFileExplorer.FileName.ToString

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objFileExplorer.Dispose()
        End Try
    End Sub

    Private Sub PickItem()

        Dim dr As DataRow

        ' Populating is reset in Finally, so a failure reading the row never leaves it set, and
        ' UpdateUI runs in every case.
        Try

            'set flags
            Populating = True

            'check if anything is selected
            If tflvwImportData.SelectedItems.Count = 0 Then
                ' The description is not cleared here, so it can still hold the previously picked
                ' import.
                mintDataImportID = 0
            Else
                'gets the selected row
                dr = tflvwImportData.GetItem(tflvwImportData.SelectedItems(0).Tag)

                'populates the id
                mintDataImportID = Nz(dr("DataImportID"), 0)

                'populates the description
                mstrDataImportDescription = Nz(dr("DataImportDescription"))

            End If

            'set flags
            Modified = False
            AddNew = False

        Catch ex As Exception
            'report the error
            ShowErrorMsg(ex, False)
        Finally
            'set flags
            Populating = False

            'update ui
            UpdateUI()
        End Try

    End Sub

    Public Overrides Sub UpdateUI()


    End Sub

    Private Sub btnUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpload.Click

        Dim objSystemIntegration As BridaLin.ISystemIntegration
        Dim intDataImportHistoryID As Integer

        Try
            'validates that a file of a data import type was picked
            If Nz(mintDataImportID).ToString = "0" Or mstrDataImportFileLocation = "" Then
                Throw New Exception("You must pick a data import type and a file to upload")
            End If

            objSystemIntegration = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemIntegration,BridaLin")), BridaLin.ISystemIntegration)

            'records the file in the data import history
            intDataImportHistoryID = objSystemIntegration.SaveDataImportHistory(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintDataImportID, IO.Path.GetFileName(mstrDataImportFileLocation), mstrDataImportFileLocation, "", pobjUser.UserName)

            'marks the import as uploaded
            objSystemIntegration.UpdateDataImportHistoryStatus(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintDataImportID, intDataImportHistoryID, "Uploaded", pobjUser.UserName)

            'clears the upload text box and the file location
            txtUploadFile.Text = ""
            mstrDataImportFileLocation = ""
            Modified = False

            'lets the user know the file is in
            MsgBox(mstrDataImportDescription & " uploaded (import " & intDataImportHistoryID & ").", MsgBoxStyle.Information, pstrMsgBoxTitle)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub
End Class
