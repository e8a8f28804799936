Option Compare Text

''' <summary>
''' Export dialog for the data set passed to SetDataSet. Text formats write only the first table,
''' while XML writes the whole data set.
''' </summary>
Public Class frmExportData
    Inherits frmTFBase
    ''' <summary>
    ''' This is the caller's data set, not a copy, and it is disposed when this form closes.
    ''' </summary>
    Private mobjDS As DataSet

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

#End Region

    ''' <summary>
    ''' Call this before any export, or every link reports that no dataset was specified.
    ''' </summary>
    Public Sub SetDataSet(ByRef objDS As DataSet)
        'Save a referenced copy of the specified dataset.  When saving, we need the dataset so long as it's an 
        'XML file.
        mobjDS = objDS

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' Success paths also set Cancel, so the caller cannot tell a cancel from a finished export
        ' by DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' The file options only apply to TXT and CSV, because GetXml ignores the header setting. Any
    ''' error here is swallowed.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        'Have the UI keep itself updated

        Try

            MyBase.UpdateUI()

            'Toggle the specify a file name box
            Me.txtFileName.Enabled = Me.optFileNameSpecify.Checked

            'Toggle the File Options box
            Me.fraFileOptions.Enabled = Me.optFileTypeTXT.Checked _
                                        Or Me.optFileTypeCSV.Checked

        Catch ex As Exception

        End Try

    End Sub

    Private Sub InitializeForm()
        'Set us up the UI ... how ya like it? ... slobber, slobber.

        Try

            'Initialize the form (necessary)
            Me.TFInitializeForm()

            'Set up the interface's default values
            Me.optFileTypeTXT.Checked = True
            Me.optFileNameRandom.Checked = True
            Me.chkFileOptionsColumnHeaders.Checked = True

        Catch ex As Exception

        Finally

            ' Runs even if setup fails, so the enabled states always match the checked options.
            Me.UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Handles all three links. Preview skips naming and writing the file, email writes to the temp
    ''' folder, and save asks for a folder.
    ''' </summary>
    Private Sub Export(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked, lnkPreview.LinkClicked, lnkEmail.LinkClicked
        Dim blnIsPreview As Boolean
        Dim intLooper As Integer
        Dim objRow As DataRow
        Dim objView As frmTextViewer
        Dim objSendEmail As frmSendEmail
        Dim strWorking As String
        Dim strFolder As String
        Dim strContent As String
        Dim strSeparator As String
        Dim strQuote As String
        Dim strNewRow As String
        Dim objFileStream As IO.StreamWriter
        Dim objFile As IO.FileInfo

        Try

            'Determine if we're previewing or exporting the file
            blnIsPreview = (sender.name = "lnkPreview")

            'Make sure we have enough information to continue
            If (Me.mobjDS Is Nothing) Then
                Throw New Exception("Dataset has not been specified for export.")
            ElseIf (Me.mobjDS.Tables.Count = 0) Then
                Throw New Exception("There are no tables in the source dataset.")
            ElseIf (Me.mobjDS.Tables(0).Rows.Count = 0) Then
                ' An empty first table blocks export even for XML with other tables.
                Throw New Exception("There are no rows to export.")
            ElseIf (Me.mobjDS.Tables.Count > 1) Then
                If (Not Me.optFileTypeXML.Checked) Then Throw New Exception("This dataset contains more than table." & ControlChars.NewLine & "It cannot be output to a flat text format.")
            End If

            ' Saving to disk needs a specified name, while email may use a generated one.
            If (Not blnIsPreview) Then

                'Retrieve and sanity check file name
                strWorking = Trim(Me.txtFileName.Text)

                'Retrieve and sanity check folder name
                If sender Is lnkSave Then
                    'get the path from the user
                    If (Not Me.optFileNameSpecify.Checked) Then Throw New Exception("When saving to disk, a file name must be specified.")

                    Select Case dlgSaveFolder.ShowDialog(basMain.pfrmMDIMain)
                        Case Windows.Forms.DialogResult.OK
                            ' The backslash lets the name be appended directly, as GetTempPath
                            ' already ends in one.
                            strFolder = dlgSaveFolder.SelectedPath & "\"
                        Case Windows.Forms.DialogResult.Cancel
                            'just return without doing anything
                            Exit Sub
                    End Select
                Else
                    'use the default temp folder
                    strFolder = IO.Path.GetTempPath
                End If

                'Sanity check file name
                If (Me.optFileNameSpecify.Checked) Then
                    If (strWorking = "") Then
                        Throw New Exception("Please specify a file name.")
                    ElseIf (InStr(strWorking, "\") > 0) Then
                        Throw New Exception("Please do not include path information in your file name.")
                    ElseIf (InStr(strWorking, ".") > 0) Then
                        ' Dots are refused because the extension always comes from the chosen file
                        ' type.
                        Throw New Exception("Please do not include a file extension in your file name.")
                    Else
                        For intLooper = 0 To UBound(IO.Path.InvalidPathChars)
                            If (InStr(strWorking, CStr(IO.Path.InvalidPathChars(intLooper))) > 0) Then
                                Throw New Exception("The character '" & CStr(IO.Path.InvalidPathChars(intLooper)) & "' cannot be used in the file name.")
                            End If
                        Next
                    End If

                    strWorking = strFolder & strWorking
                Else
                    ' Only the base name of the temp file is reused, so "tmp1A2B.tmp" gives the
                    ' folder plus "tmp1A2B", and the extension is added below.
                    strWorking = IO.Path.GetTempFileName
                    IO.File.Delete(strWorking)
                    strWorking = strFolder & IO.Path.GetFileNameWithoutExtension(strWorking)
                End If

                If (Me.optFileTypeTXT.Checked) Then
                    strWorking = strWorking & ".txt"
                ElseIf (Me.optFileTypeCSV.Checked) Then
                    strWorking = strWorking & ".csv"
                ElseIf (Me.optFileTypeXML.Checked) Then
                    strWorking = strWorking & ".xml"
                Else
                    Throw New Exception("Please select a file type.")
                End If

                'Determine if the file exists 
                objFile = New IO.FileInfo(strWorking)
                If (objFile.Exists) Then
                    If (MsgBox("Overwrite existing file?", MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.Yes) Then
                        ' The file is removed only after a Yes. A No leaves it untouched and
                        ' writes nothing.
                        objFile.Delete()
                    Else
                        'No point in continuing forward is there?
                        Exit Sub
                    End If
                End If
            End If

            'Build the output data
            If (Me.optFileTypeCSV.Checked Or Me.optFileTypeTXT.Checked) Then
                'Build a tab/comma delimited text file

                'Determine what kind of separators we're using
                If (Me.optFileTypeCSV.Checked) Then
                    strSeparator = ","
                Else
                    strSeparator = Chr(9)
                End If

                'We need a consistent line feed at the end of the file in order
                'to make loading into other programs easier ... also, save a quote character
                strQuote = ControlChars.Quote
                ' CrLf goes between rows only, so nothing follows the last row.
                strNewRow = ControlChars.CrLf

                'Do we add the column headers?
                If (Me.chkFileOptionsColumnHeaders.Checked) Then
                    With mobjDS.Tables(0)
                        For intLooper = 0 To (.Columns.Count - 1)
                            'Stupid VB6 port
                            If (intLooper = 0) Then
                                ' Every header and value is wrapped in double quotes, in both TXT
                                ' and CSV.
                                strContent = strQuote & .Columns(intLooper).ColumnName & strQuote
                            Else
                                strContent = strContent & strSeparator & strQuote & .Columns(intLooper).ColumnName & strQuote
                            End If
                        Next intLooper
                    End With
                End If

                With mobjDS.Tables(0)
                    For Each objRow In .Rows
                        For intLooper = 0 To (.Columns.Count - 1)
                            ' A quote inside a value is doubled, so the field stays one quoted field.
                            Dim strField As String = strQuote & Replace(objRow(intLooper).ToString, strQuote, strQuote & strQuote) & strQuote
                            'More stupid VB6 port code
                            If (intLooper = 0) Then
                                ' Content is empty here only when no header was written and this
                                ' is the first row. For example, headers A,B with one row 1,2 in
                                ' CSV give "A","B" CrLf "1","2".
                                If (strContent = "") Then
                                    strContent = strField
                                Else
                                    strContent = strContent & strNewRow & strField
                                End If
                            Else
                                strContent = strContent & strSeparator & strField
                            End If
                        Next intLooper
                    Next objRow
                End With

            ElseIf (Me.optFileTypeXML.Checked) Then
                'Build a XML file

                'Dump the data into strContent.
                strContent = mobjDS.GetXml()

            End If

            'Do we show a preview or save the file?
            If (blnIsPreview) Then
                'Just display the content to the user

                'We purposely don't load this form with the LoadForm() command ... we'd rather allow
                'ourselves to dispose of it (see the end of this procedure).  However, we want the 
                'child things to load up earlier.
                objView = New frmTextViewer
                objView.ReturnForm = Me

                'Set text for viewer
                objView.SetText(strContent)

                'Bring up form
                objView.ShowDialog(basMain.pfrmMDIMain)
                ' The Finally block still runs after this exit and disposes the viewer.
                Exit Sub
            End If

            'If we made it this far ... then we're saving the data to disk!

            'Create a file
            objFileStream = New IO.StreamWriter(strWorking)

            'Write the file line by line.  The StreamWriter has an ugly habit of tossing
            'carriage returns at the end of some strings if you write to the file
            'using WriteLine()... so instead, I'm going to the extra work to bastardize
            'a ReadLine() in order to dump the junk char by char.  Bleh.
            For intLooper = 1 To Len(strContent)
                ' Writes the text exactly as built, with no extra line endings. The StreamWriter
                ' uses its default UTF-8 encoding.
                objFileStream.Write(Mid(strContent, intLooper, 1))
            Next intLooper

            'Flush and close out the file ... we're done!
            objFileStream.Flush()
            ' Closed before emailing so the attachment is complete and not held open.
            objFileStream.Close()

            'Should we email instead of save?
            If (sender Is lnkEmail) Then
                'email the form

                'Not Loading Form ... see note above
                objSendEmail = New frmSendEmail
                objSendEmail.ReturnForm = Me

                'Add an attachment
                objSendEmail.AddAttachment(strWorking)

                'Even simpler ... lets just let the emailer do all the heavy lifting ...
                If (objSendEmail.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK) Then
                    'Quit the form
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If

            Else
                'Report success to user
                MsgBox("File successfully saved.", MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)

                'Quit the form
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If


        Catch ex As Exception

            'something bad happened, notify the user
            Call ShowErrorMsg(ex, False)

        Finally

            'Dispose of variables
            objRow = Nothing
            If (Not objFileStream Is Nothing) Then
                Try
                    objFileStream.Close()
                Catch
                End Try
            End If
            objFileStream = Nothing
            ' Forms shown with ShowDialog are not disposed on close, so the ones created here are
            ' disposed here.
            If (Not objView Is Nothing) Then objView.Dispose()
            If (Not objSendEmail Is Nothing) Then objSendEmail.Dispose()
            objFile = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Disposes the data set handed in by the caller.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        'Close out dataset
        If (Not Me.mobjDS Is Nothing) Then Me.mobjDS.Dispose()

        'Let it continue on it's merry way
        MyBase.OnClosed(e)

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        'Default modified flag
        Me.Modified = False
        ' Modified is cleared before the base handler runs, so the base always sees this form as
        ' unmodified.
        MyBase.OnClosing(e)

    End Sub

End Class
