Namespace ClientObjects
''' <summary>
''' Contains methods to be called throughout the project.
''' </summary>
Public Class clsDataFunctions

    ''' <summary>
    ''' Accepts a dataset containing data that is to be changed in the user interface and a screen ID, determines if a given record is editable according to the business logic, 
    ''' returns a string indicating why, if anything, prevents the record from being editable.
    ''' </summary>
    ''' <param name="objDS">The data set whose data is to be checked for <paramref name="strRowType"/> <paramref name="intScreenID"/></param>
    ''' <param name="intScreenID">The search screen ID of the record for which to determine if it's editable</param>
    ''' <param name="strRowType">The underlying data table type that contains the record to be checked, designated by the data table's name</param>
    ''' <returns>A string that indicates why a record is read-only: null string (length 0) indicates that there's no reason for the record to be read-only, and any other string explains why the reason it's read-only. </returns>
    ''' <remarks>
    ''' Any error encountered in processing (an unrecognized data table, a missing target record, etc.) results in a message saying the read-only status could not be determined
    ''' </remarks>
    Public Shared Function GetRowReadOnlyStatus(ByRef objDS As DataSet, intScreenID As Integer, strRowType As String, objUserInfo As clsUserInfo) As String
        Dim objDRTarget As DataRow
        Dim objDRInvoiceLink As DataRow, objDRStopInvoiceLink As DataRow

        Try
            Select Case strRowType
                Case "Audit"
                    'not read only unless you're another subscriber
                    objDRTarget = objDS.Tables("Audits").Rows.Find(intScreenID)
                    If objDRTarget Is Nothing Then Throw New Exception("Could not find target record in underlying data table.")
                    If objDRTarget("SubscriberID") <> objUserInfo.SubscriberID Then
                        Return "This audit is read-only because it was created by another subscriber."
                    End If

                    Return "" 'always editable unless you're another subscriber

                Case "Claim"
                    ' No lookup is done, so a claim is editable even when its row is absent.
                    Return "" 'never read-only

                ' Values are read from the first CustomerOrders row. Cancellation is reported
                ' before assignment to a load, and any nonzero LoadID makes the quote read-only.
                Case "CustomerOrder"
                    'if it's canceled, it's read-only
                    If clsStringFunctions.Nz(objDS.Tables("CustomerOrders").Rows(0)("CustomerOrderStatusID"), 0) = clsTFEnums.CustomerOrderStatusID.Canceled Then
                        Return "This quote has been canceled and must be re-opened if you wish to make changes."
                    ElseIf clsStringFunctions.Nz(objDS.Tables("CustomerOrders").Rows(0)("LoadID"), 0) <> 0 Then
                        Return "This quote has already been added to Load ID " & clsStringFunctions.Nz(objDS.Tables("CustomerOrders").Rows(0)("LoadID"), 0) & "."
                    End If

                Case "LoadStop"
                    'it's read only if it's referenced by a read-only invoice
                    objDRTarget = objDS.Tables("LoadStops").Rows.Find(intScreenID)
                    If objDRTarget Is Nothing Then Throw New Exception("Could not find target record in underlying data table.")
                    For Each objDRInvoiceLink In objDS.Tables("LoadInvoiceStops").Rows
                        ' Deleted link rows are skipped. Reading a field from a deleted DataRow
                        ' throws, and a deleted link should not lock the stop.
                        If objDRInvoiceLink.RowState <> DataRowState.Deleted Then
                            If objDRInvoiceLink("LoadStopScreenID") = objDRTarget("LoadStopScreenID") Then
                                Dim objDRChildInvoiceLink As DataRow = objDS.Tables("LoadInvoices").Rows.Find(objDRInvoiceLink("LoadInvoiceScreenID"))
                                If objDRChildInvoiceLink Is Nothing Then Throw New Exception("Could not find an invoice in the underlying data table.")
                                If objDRChildInvoiceLink("InvoiceStatus") = "Closed" Then
                                    Return "This stop is referenced on a read-only carrier invoice."
                                End If
                            End If
                        End If
                    Next objDRInvoiceLink

                Case "LoadOrder"
                    'it's read only if it's referenced by a read-only invoice, or by a stop that's referenced by a read-only invoice
                    objDRTarget = objDS.Tables("LoadOrders").Rows.Find(intScreenID)
                    If objDRTarget Is Nothing Then Throw New Exception("Could not find target record in underlying data table.")
                    ' The cancellation check comes first, so a canceled order always reports
                    ' cancellation even if a closed invoice also references it.
                    If clsStringFunctions.Nz(objDRTarget("LoadOrderStatusID"), 0) = clsTFEnums.LoadOrderStatusID.Canceled Then
                        Return "This order has been canceled and must be re-opened if you wish to make changes."
                    Else
                        For Each objDRInvoiceLink In objDS.Tables("LoadInvoiceOrders").Rows
                            If objDRInvoiceLink.RowState <> DataRowState.Deleted Then
                                If objDRInvoiceLink("LoadOrderScreenID") = objDRTarget("LoadOrderScreenID") Then
                                    Dim objDRChildInvoiceLink As DataRow = objDS.Tables("LoadInvoices").Rows.Find(objDRInvoiceLink("LoadInvoiceScreenID"))
                                    If objDRChildInvoiceLink Is Nothing Then Throw New Exception("Could not find an invoice in the underlying data table.")
                                    If objDRChildInvoiceLink("InvoiceStatus") = "Closed" Then
                                        Return "This order is referenced on a read-only customer invoice."
                                    End If
                                End If
                            End If
                        Next objDRInvoiceLink

                        ' The second path reaches the order indirectly: it goes from the order to
                        ' its stops through LoadStopOrders, then from those stops to invoices
                        ' through LoadInvoiceStops. A closed carrier invoice on any of those stops
                        ' locks the order.
                        For Each objDRStopLink As DataRow In objDS.Tables("LoadStopOrders").Rows
                            If objDRStopLink.RowState <> DataRowState.Deleted Then
                                If objDRStopLink("LoadOrderScreenID") = objDRTarget("LoadOrderScreenID") Then
                                    For Each objDRStopInvoiceLink In objDS.Tables("LoadInvoiceStops").Rows
                                        If objDRStopInvoiceLink.RowState <> DataRowState.Deleted AndAlso objDRStopInvoiceLink("LoadStopScreenID") = objDRStopLink("LoadStopScreenID") Then
                                            Dim objDRChildInvoiceLink As DataRow = objDS.Tables("LoadInvoices").Rows.Find(objDRStopInvoiceLink("LoadInvoiceScreenID"))
                                            If objDRChildInvoiceLink Is Nothing Then Throw New Exception("Could not find an invoice in the underlying data table.")
                                            If objDRChildInvoiceLink("InvoiceStatus") = "Closed" Then
                                                Return "This order is referenced on a stop that is referenced on a read-only carrier invoice."
                                            End If
                                        End If
                                    Next objDRStopInvoiceLink
                                End If
                            End If
                        Next
                    End If

                Case "LoadInvoice"
                    'read only if it's closed
                    objDRTarget = objDS.Tables("LoadInvoices").Rows.Find(intScreenID)
                    If objDRTarget Is Nothing Then Throw New Exception("Could not find target record in underlying data table.")
                    If objDRTarget("InvoiceStatus") = "Closed" Then Return "This invoice has been closed out and is read-only."

                Case "LoadInvoiceCharge"
                    'read only if it's inside of an invoice
                    objDRTarget = objDS.Tables("LoadInvoiceCharges").Rows.Find(intScreenID)
                    If objDRTarget Is Nothing Then Throw New Exception("Could not find target record in underlying data table.")
                    ' Any nonzero InvoiceID locks the charge, whatever the status of that invoice.
                    If clsStringFunctions.Nz(objDRTarget("InvoiceID"), 0) <> 0 Then Return "This charge has been closed out and is read-only."

                Case "Load"
                    'canceled loads are uneditable, loads created by other subscribers are uneditable
                    objDRTarget = objDS.Tables("Loads").Rows.Find(intScreenID)
                    If objDRTarget Is Nothing Then Throw New Exception("Could not find target record in underlying data table.")
                    If clsStringFunctions.Nz(objDRTarget("LoadStatusID"), 0) = clsTFEnums.LoadStatusID.Canceled Then
                        Return "This load has been canceled and must be re-opened if you wish to make changes."
                    ElseIf (objUserInfo.SearchContextSubscriberID AndAlso objDRTarget("SubscriberID") <> objUserInfo.SubscriberID) Then
                        Return "This load is read-only because it was created by another subscriber."
                    End If

                Case Else
                    Throw New Exception("Row type '" & strRowType & "' was not recognized for determination of read-only status.")
            End Select

            ' Cases that find no reason to lock fall through to here and are editable.
            Return ""

        Catch ex As Exception
            ' Every failure ends here as a non-empty message, including the explicit throws above.
            ' That means an unknown row type or a missing row leaves the record read-only, never
            ' editable.
            Return "This record cannot be modified because its read-only status could not be determined (" & ex.Message & ")."

        Finally
            objDRTarget = Nothing
            objDRInvoiceLink = Nothing
            objDRStopInvoiceLink = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Takes a concatenation of a number and a string, removes the string component, and returns the numeric component as an integer.  If the conversion fails, it returns 0.
    ''' </summary>
    ''' <param name="strDisplayCount">The string to convert</param>
    ''' <returns>The numeric component of the input string, or 0</returns>
    Public Shared Function ConvertDisplayCountToInteger(strDisplayCount As String) As Integer
        ' Only lowercase "x" is removed, everywhere in the string. "12x" gives 12, while "X12" and
        ' "x" give 0. A Nothing argument throws.
        strDisplayCount = strDisplayCount.Replace("x", "")
        If IsNumeric(strDisplayCount) Then
            ' IsNumeric accepts decimals and out-of-range numbers. CInt rounds halves to even
            ' ("2.5" gives 2) and throws OverflowException beyond the Integer range.
            Return CInt(strDisplayCount)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The offset from local time to UTC in whole units of <paramref name="intInterval"/>, from one clock
    ''' read (two reads could straddle the unit and give one too few): at UTC-5 an hour interval gives 5,
    ''' at UTC+1 it gives -1.
    ''' </summary>
    Public Shared Function GetUTCOffset(intInterval As DateInterval) As Long
        Dim datNow As Date = Now
        Return DateDiff(intInterval, datNow, datNow.ToUniversalTime)
    End Function

    ''' <summary>
    ''' Converts a date to a SQL integer in the format of yyyymmdd.
    ''' </summary>
    ''' <param name="dat">The date to convert to integer</param>
    ''' <returns>The integer result of the conversion of the input <paramref name="dat"/> variable</returns>
    Public Shared Function ConvertDateToInteger(dat As Date) As Integer
        ' Month and day are zero-padded to two digits, so month 3, day 7 ends in 0307. A year
        ' below 1000 loses its leading zero in CInt, producing fewer than 8 digits, which
        ' ConvertIntegerToDate rejects.
        Return CInt(dat.Year.ToString.PadLeft(4, "0"c) & dat.Month.ToString.PadLeft(2, "0"c) & dat.Day.ToString.PadLeft(2, "0"c))
    End Function

    ''' <summary>
    ''' Convert an integer to a date.
    ''' </summary>
    ''' <param name="int">The integer to convert to a date</param>
    ''' <returns>The date result of the conversion of the input <paramref name="int"/> variable, or <c>System.DateTime.MinValue</c> if the input <paramref name="int"/> is invalid.</returns>
    Public Shared Function ConvertIntegerToDate(int As Integer) As Date
        Dim dtRtn As Date
        Dim bIsValid As Boolean

        ' Only 8-character values are parsed. A negative number can also be 8 characters long;
        ' that case fails in the Date constructor and is caught below.
        If int.ToString.Length = 8 Then
            'looks valid; convert it
            bIsValid = True
            Try
                ' Out-of-range parts, such as month 13 or day 31 in a 30-day month, throw here.
                ' The exception is caught and turned into an invalid result.
                dtRtn = New Date(CInt(int.ToString.Substring(0, 4)), CInt(int.ToString.Substring(4, 2)), CInt(int.ToString.Substring(6, 2)))
            Catch ex As Exception
                bIsValid = False
            End Try

            If bIsValid = True Then
                Return dtRtn
            Else
                ' Nothing as a Date is Date.MinValue, so callers detect failure by comparing to
                ' Nothing or MinValue.
                Return Nothing
            End If
        Else
            'invalid
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Validates billing information that has been entered for a load invoice (or customer order), returns true if everything conforms to the billing rules, 
    ''' or false if something has been entered that shouldn't be.
    ''' </summary>
    ''' <param name="strLoadInvoiceType">The type of invoice, Cost or Revenue</param>
    ''' <param name="intLoadTypeID">The order type currently under validation (LTL, TL, etc.)</param>
    ''' <param name="strMethodOfPayment">The method of payment currently under validation (PPD, COL, 3P, etc.)</param>
    ''' <param name="intOrderContactID">The order contact currently under validation</param>
    ''' <param name="intParentOrderContactID">The parent of the order contact currently under validation (or 0 if no parent)</param>
    ''' <param name="intShipperContactID">The shipper contact currently under validation</param>
    ''' <param name="intParentShipperContactID">The parent of the shipper contact currently under validation (or 0 if no parent)</param>
    ''' <param name="intConsigneeContactID">The consignee contact currently under validation</param>
    ''' <param name="intParentConsigneeContactID">The parent of the consignee contact currently under validation (or 0 if no parent)</param>
    ''' <param name="intBillToContactID">The bill to contact currently under validation</param>
    ''' <param name="intParentBillToContactID">The parent of the bill to contact currently under validation (or 0 if no parent)</param>
    ''' <returns>True if the specified information represents a valid billing configuration and false if there are problems</returns>
    ''' <remarks>Throws an exception with a detailed error message should any problems be encountered in processing, OR if the specified data violates any rule(s)</remarks>
    Public Shared Function ValidateBillingInformation(strLoadInvoiceType As String, intLoadTypeID As Integer, strMethodOfPayment As String, strPRONumber As String, _
                                                      intOrderContactID As Integer, intParentOrderContactID As Integer, _
                                                      intShipperContactID As Integer, intParentShipperContactID As Integer, _
                                                      intConsigneeContactID As Integer, intParentConsigneeContactID As Integer, _
                                                      intBillToContactID As Integer, intParentBillToContactID As Integer) As Boolean
        Dim strErrorPrefix As String

        Try
            ' The prefix is built first, so every rule message below is thrown with the PRO# in
            ' front when one is given.
            If strPRONumber = "" Then
                strErrorPrefix = ""
            Else
                strErrorPrefix = "Error validating PRO# " & strPRONumber & ": "
            End If

            'make sure a bill to contact has been provided
            If intBillToContactID = 0 Then Throw New Exception("Bill to contact not specified.")

            'make sure that if a parent bill to has an override contact, we're not trying to bill the parent
            If intParentBillToContactID <> 0 Then Throw New Exception("The specified bill to has a bill to contact that must be used.")

            'PPD shipments must be billed to shipper
            If strLoadInvoiceType = "Cost" Then
                ' The payment-method rules apply only to Cost invoices. Any other invoice type
                ' passes once a bill-to is given and it has no parent.
                If strMethodOfPayment = "PPD" Then
                    If intParentShipperContactID = 0 Then
                        'use shipper
                        If intBillToContactID <> intShipperContactID Then Throw New Exception("PPD shipments must be billed to the shipper.")
                    Else
                        'use parent of shipper
                        If intBillToContactID = intShipperContactID Then Throw New Exception("The specified shipper has a bill to contact that must be used.")
                        ' When the shipper has a parent bill-to, the parent must be billed.
                        ' Billing the shipper itself is rejected with a separate message.
                        If intBillToContactID <> intParentShipperContactID Then Throw New Exception("PPD shipments must be billed to the shipper.")
                    End If
                End If
            End If

            'COL shipments must be billed to consignee
            If strLoadInvoiceType = "Cost" Then
                If strMethodOfPayment = "COL" Then
                    If intParentConsigneeContactID = 0 Then
                        'use consignee
                        If intBillToContactID <> intConsigneeContactID Then Throw New Exception("COL shipments must be billed to the consignee.")
                    Else
                        'use parent of consignee
                        If intBillToContactID = intConsigneeContactID Then Throw New Exception("The specified consignee has a bill to contact that must be used.") 'consignee has override contact
                        If intBillToContactID <> intParentConsigneeContactID Then Throw New Exception("COL shipments must be billed to the consignee.")
                    End If
                End If
            End If

            'if 3rd party is indicated, then payment terms must be PPD if the shipper is billed, COL if the consignee if billed
            If strLoadInvoiceType = "Cost" Then
                If strMethodOfPayment = "3P" Then
                    ' A parent ID of 0 cannot match here, because a bill-to of 0 was already
                    ' rejected. So the comparisons with parents are safe when no parent exists.
                    If intBillToContactID = intShipperContactID Or intBillToContactID = intParentShipperContactID Then Throw New Exception("Payment terms must be PPD when the shipper is billed.")
                    If intBillToContactID = intConsigneeContactID Or intBillToContactID = intParentConsigneeContactID Then Throw New Exception("Payment terms must be COL when the consignee is billed.")
                End If
            End If

            ' This method either returns True or throws. Callers get the reason for a failure only
            ' from the exception message.
            Return True

        Catch ex As Exception
            ' The message is rethrown with the PRO# prefix.
            Throw New Exception(strErrorPrefix & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Indicates if a carrier has valid cargo, liability, and contingency insurance on file, and is currently active.  Provides a warning string if repairs must be made.
    ''' </summary>
    ''' <param name="objDR">The carrier record to check insurance for</param>
    ''' <param name="strWarnings">A <c>ByRef</c> string containing information about repairs that must be made</param>
    ''' <returns>True if the carrier is active and none of its insurance on file has expired, or false if not</returns>
    Public Shared Function CheckCarrierInsurance(objDR As DataRow, ByRef strWarnings As String) As Boolean
        Try
            ' The warnings are cleared first, so text passed in by the caller is always replaced.
            strWarnings = ""

            If CBool(clsStringFunctions.Nz(objDR("IsInactive"), False)) Then
                If strWarnings <> "" Then strWarnings &= vbCrLf
                strWarnings &= "Selected carrier is inactive/do not use."
            End If

            If clsStringFunctions.Nz(objDR("CargoInsuranceExpirationDateInt"), Nothing) <> Nothing Then
                ' A policy counts as expired only after its expiration day. On the expiration day
                ' itself no warning is added.
                If Today > ConvertIntegerToDate(objDR("CargoInsuranceExpirationDateInt")) Then
                    If strWarnings <> "" Then strWarnings &= vbCrLf
                    strWarnings &= "Selected carrier's cargo insurance expired on " & FormatDateTime(ConvertIntegerToDate(objDR("CargoInsuranceExpirationDateInt")), vbShortDate) & "."
                End If
            End If

            If clsStringFunctions.Nz(objDR("ContingencyCargoInsuranceExpirationDateInt"), Nothing) <> Nothing Then
                If Today > ConvertIntegerToDate(objDR("ContingencyCargoInsuranceExpirationDateInt")) Then
                    If strWarnings <> "" Then strWarnings &= vbCrLf
                    strWarnings &= "Selected carrier's contingency cargo insurance expired on " & FormatDateTime(ConvertIntegerToDate(objDR("ContingencyCargoInsuranceExpirationDateInt")), vbShortDate) & "."
                End If
            End If

            If clsStringFunctions.Nz(objDR("LiabilityInsuranceExpirationDateInt"), Nothing) <> Nothing Then
                If Today > ConvertIntegerToDate(objDR("LiabilityInsuranceExpirationDateInt")) Then
                    If strWarnings <> "" Then strWarnings &= vbCrLf
                    strWarnings &= "Selected carrier's liability insurance expired on " & FormatDateTime(ConvertIntegerToDate(objDR("LiabilityInsuranceExpirationDateInt")), vbShortDate) & "."
                End If
            End If

            ' An inactive carrier also fails, because any warning, not only an insurance one,
            ' makes the result False.
            Return (strWarnings = "")

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Calculates the dimensional weight of a given package, built according to UPS standards found at http://www.ups.com/content/us/en/bussol/browse/rates/dimensional.html
    ''' </summary>
    ''' <param name="decActualWeight">The actual weight of the package in question</param>
    ''' <param name="intPallets">The number of pallets in the package</param>
    ''' <param name="intPieces">The number of pieces in the package</param>
    ''' <param name="decLength">The length of the package</param>
    ''' <param name="decWidth">The width of the package</param>
    ''' <param name="decHeight">The height of the package</param>
    ''' <param name="strSystemOfMeasurement">The system of measurement used for the package's length, width, and height: "English" or "Metric"</param>
    ''' <param name="bIsUS">If true, uses the U.S. formula for calculating dimensional weight; if false, uses the Canada formula</param>
    ''' <returns>The dimensional weight of the package</returns>
    ''' <remarks>Rounds up to next LB</remarks>
    Public Shared Function CalculateDimWeight(decActualWeight As Decimal, _
                                              intPallets As Integer, _
                                              intPieces As Integer, _
                                              decLength As Decimal, _
                                              decWidth As Decimal, _
                                              decHeight As Decimal, _
                                              strSystemOfMeasurement As String, _
                                              bIsUS As Boolean) As Decimal
        Dim decDimWeight As Decimal
        Dim decFactor As Decimal
        Dim intUnits As Integer

        If intPallets > 0 Then
            intUnits = intPallets
        Else
            intUnits = intPieces
        End If
        ' Pallets take precedence over pieces. If both are 0, the dimensions are counted once
        ' rather than zeroing the result.
        intUnits = CInt(IIf(intUnits = 0, 1, intUnits))

        If strSystemOfMeasurement = "English" Then
            ' bIsUS selects the larger divisor in each system (194 over 166, 7012 over 6000), so
            ' the US formula gives the smaller dimensional weight for the same dimensions.
            decFactor = CDec(IIf(bIsUS, 194, 166))
            decDimWeight = intUnits * decLength * decWidth * decHeight / decFactor
            ' Round any fraction up to the next whole unit, so the result is a ceiling. For
            ' example, one unit of 48 x 40 x 40 with the US divisor gives 76800 / 194 = 395.88,
            ' which becomes 396.
            If decDimWeight > Decimal.Floor(decDimWeight) Then decDimWeight = Decimal.Floor(decDimWeight) + 1
        ElseIf strSystemOfMeasurement = "Metric" Then
            ' Metric example with the non-US divisor: 100 x 50 x 37 = 185000, and 185000 / 6000 =
            ' 30.83. That rounds to 30.8 and then steps up to 31.0.
            decFactor = CDec(IIf(bIsUS, 7012, 6000))

            decDimWeight = intUnits * decLength * decWidth * decHeight / decFactor
            ' TFRound works in Double and returns a boxed Double, so CDec is needed to get back to
            ' Decimal. Rounding to one decimal place here is what lets the half-step loop below
            ' end.
            decDimWeight = CDec(TFRound(decDimWeight, 1))
            ' Round up to the next half unit by stepping 0.1 at a time. For example, 30.8 becomes
            ' 30.9 and then 31.0. The value was rounded to one decimal place just above, so each
            ' step is exact in Decimal and the loop ends within four steps.
            While decDimWeight Mod 0.5 <> 0
                decDimWeight += 0.1
            End While
        Else
            Throw New Exception("Measurement system '" & strSystemOfMeasurement & "' is not currently supported.")
        End If

        ' The billable weight is whichever is larger, dimensional or actual. A shipment of 500
        ' against a dimensional 396 returns 500.
        decDimWeight = CDec(IIf(decDimWeight > decActualWeight, decDimWeight, decActualWeight))

        Return decDimWeight

    End Function

    ''' <summary>
    ''' Calculates the CUBE freight class of a given box-packaged commodity.
    ''' </summary>
    ''' <param name="intCompanyID">The company ID making the request; if intCompanyID = 24, all densities of 15 and above are rated at class 70</param>
    ''' <param name="intSubscriberID">Unused - provided for future development</param>
    ''' <param name="strPackageType">Unused - provided for future development</param>
    ''' <param name="intPackages">The number of packages in the unit - takes precedence over pieces</param>
    ''' <param name="intPieces">If no packages have been specified, this parameter controls the number of pieces in the unit</param>
    ''' <param name="strSystemOfMeasurement">The system of measurement that decLength, decWidth, and decHeight are specified in</param>
    ''' <param name="decLength">The length of the package</param>
    ''' <param name="decWidth">The width of the package</param>
    ''' <param name="decHeight">The height of the package</param>
    ''' <param name="decWeight">The total weight of the unit</param>
    ''' <param name="bReturnDensity">If false, returns just the freight class; if true, returns the density followed by the freight class</param>
    ''' <returns>The CUBE freight class and density for the specified optional information, implemented in the form '((density)) = ((class)),' for example, '8.3 lb/ft³ = 125', '1.3 lb/ft³ = 250', etc.; an empty string if the volume is 0</returns>
    Public Shared Function CalculateFreightClass(intCompanyID As Integer, intSubscriberID As Integer, strPackageType As String, intPackages As Integer, intPieces As Integer, strSystemOfMeasurement As String, decLength As Decimal, decWidth As Decimal, decHeight As Decimal, decWeight As Decimal, bReturnDensity As Boolean) As String

        Dim decTotalDensity As Decimal
        Dim decTotalVolume As Decimal
        Dim strFreightClass As String = ""
        Dim intPackageCount As Integer

        If intPackages > 0 Then
            intPackageCount = intPackages
        Else
            intPackageCount = intPieces
        End If
        ' Same rule as the other calculations: packages, then pieces, then 1 if both are 0.
        intPackageCount = CInt(IIf(intPackageCount = 0, 1, intPackageCount))

        If strSystemOfMeasurement = "English" Then
            'overall package volume in cubic feet
            decTotalVolume = intPackageCount * decLength * decWidth * decHeight / 1728
        ElseIf strSystemOfMeasurement = "Metric" Then
            'overall volume in cubic meters
            decTotalVolume = intPackageCount * decLength * decWidth * decHeight / 1000000
        Else
            Throw New Exception("Measurement system '" & strSystemOfMeasurement & "' is not currently supported.")
        End If

        ' Zero volume is checked before the division below, because dividing a Decimal by zero
        ' throws.
        If decTotalVolume = 0 Then
            Return ""
        End If

        'total density
        decTotalDensity = decWeight / decTotalVolume

        ' Density example: one package of 48 x 40 x 48 is 92160 / 1728 = 53.33 cubic feet. At 500
        ' lb that is 9.375, which gives "9.4 lb/ft³ = 100".
        If bReturnDensity Then
            ' The "#.#" format drops the leading zero, so a density of 0.3 shows as ".3", and a
            ' whole number shows with no decimal point.
            strFreightClass = decTotalDensity.ToString("#.#") & " lb/ft³ = "
        End If

        ' For company 24, every density from 15 upward gets class 70. Below 15 the tiers are the
        ' same as the general table.
        If intCompanyID = 24 Then

            If decTotalDensity < 0.5 Then
                strFreightClass &= "500"
            ElseIf decTotalDensity < 1 Then
                strFreightClass &= "400"
            ElseIf decTotalDensity < 2 Then
                strFreightClass &= "300"
            ElseIf decTotalDensity < 4 Then
                strFreightClass &= "250"
            ElseIf decTotalDensity < 6 Then
                strFreightClass &= "175"
            ElseIf decTotalDensity < 8 Then
                strFreightClass &= "125"
            ElseIf decTotalDensity < 10 Then
                strFreightClass &= "100"
            ElseIf decTotalDensity < 12 Then
                strFreightClass &= "92.5"
            ElseIf decTotalDensity < 15 Then
                strFreightClass &= "85"
            ElseIf decTotalDensity < 22.5 Then
                strFreightClass &= "70"
            ElseIf decTotalDensity < 30 Then
                strFreightClass &= "70"
            ElseIf decTotalDensity < 40 Then
                strFreightClass &= "70"
            ElseIf decTotalDensity < 50 Then
                strFreightClass &= "70"
            Else
                strFreightClass &= "70"
            End If

        Else

            ' Each tier includes its lower bound. A density of exactly 15 falls in the "< 22.5"
            ' tier and gets 70, and exactly 0.5 gets 400.
            If decTotalDensity < 0.5 Then
                strFreightClass &= "500"
            ElseIf decTotalDensity < 1 Then
                strFreightClass &= "400"
            ElseIf decTotalDensity < 2 Then
                strFreightClass &= "300"
            ElseIf decTotalDensity < 4 Then
                strFreightClass &= "250"
            ElseIf decTotalDensity < 6 Then
                strFreightClass &= "175"
            ElseIf decTotalDensity < 8 Then
                strFreightClass &= "125"
            ElseIf decTotalDensity < 10 Then
                strFreightClass &= "100"
            ElseIf decTotalDensity < 12 Then
                strFreightClass &= "92.5"
            ElseIf decTotalDensity < 15 Then
                strFreightClass &= "85"
            ElseIf decTotalDensity < 22.5 Then
                strFreightClass &= "70"
            ElseIf decTotalDensity < 30 Then
                strFreightClass &= "65"
            ElseIf decTotalDensity < 40 Then
                strFreightClass &= "60"
            ElseIf decTotalDensity < 50 Then
                strFreightClass &= "55"
            Else
                strFreightClass &= "50"
            End If

        End If

        Return strFreightClass

    End Function

    ''' <summary>
    ''' Calculates the CUBE freight class of a given box-packaged commodity with carrier-specific override rules for certain SCACs.
    ''' </summary>
    ''' <param name="strSCAC">The carrier's SCAC with which to calculate the freight class</param>
    ''' <param name="strPackageType">Unused - provided for future development</param>
    ''' <param name="intPackages">The number of packages in the unit - takes precedence over pieces</param>
    ''' <param name="intPieces">If no packages have been specified, this parameter controls the number of pieces in the unit</param>
    ''' <param name="strSystemOfMeasurement">The system of measurement that decLength, decWidth, and decHeight are specified in</param>
    ''' <param name="decLength">The length of the package</param>
    ''' <param name="decWidth">The width of the package</param>
    ''' <param name="decHeight">The height of the package</param>
    ''' <param name="decWeight">The total weight of the unit</param>
    ''' <param name="bReturnDensity">If false, returns just the freight class; if true, returns the density followed by the freight class</param>
    ''' <returns>The CUBE freight class and density for the specified optional information, implemented in the form '((density)) = ((class)),' for example, '8.3 lb/ft³ = 125', '1.3 lb/ft³ = 250', etc.; an empty string if the volume is 0</returns>
    Public Shared Function CalculateCarrierFreightClass(strSCAC As String, strPackageType As String, intPackages As Integer, intPieces As Integer, strSystemOfMeasurement As String, decLength As Decimal, decWidth As Decimal, decHeight As Decimal, decWeight As Decimal, bReturnDensity As Boolean) As String

        Dim decTotalDensity As Decimal
        Dim decTotalVolume As Decimal
        Dim strFreightClass As String = ""
        Dim intPackageCount As Integer

        If intPackages > 0 Then
            intPackageCount = intPackages
        Else
            intPackageCount = intPieces
        End If
        ' Same count rule as CalculateFreightClass: packages, then pieces, then 1 if both are 0.
        intPackageCount = CInt(IIf(intPackageCount = 0, 1, intPackageCount))

        If strSystemOfMeasurement = "English" Then
            'overall package volume in cubic feet
            decTotalVolume = intPackageCount * decLength * decWidth * decHeight / 1728
        ElseIf strSystemOfMeasurement = "Metric" Then
            'overall volume in cubic meters
            decTotalVolume = intPackageCount * decLength * decWidth * decHeight / 1000000
        Else
            Throw New Exception("Measurement system '" & strSystemOfMeasurement & "' is not currently supported.")
        End If

        If decTotalVolume = 0 Then
            Return ""
        End If

        'total density
        decTotalDensity = decWeight / decTotalVolume

        If bReturnDensity Then
            strFreightClass = decTotalDensity.ToString("#.#") & " lb/ft³ = "
        End If

        ' This carrier's table has narrower tiers and more classes (200, 150, 110, 77.5). It has
        ' no 500 tier, so every density below 1 gets 400, and from 30 upward it gets 50.
        If strSCAC = "CTII" Then
            'special rules for this carrier
            If decTotalDensity < 1 Then
                strFreightClass &= "400"
            ElseIf decTotalDensity < 2 Then
                strFreightClass &= "300"
            ElseIf decTotalDensity < 3 Then
                strFreightClass &= "250"
            ElseIf decTotalDensity < 4 Then
                strFreightClass &= "200"
            ElseIf decTotalDensity < 5 Then
                strFreightClass &= "175"
            ElseIf decTotalDensity < 6 Then
                strFreightClass &= "150"
            ElseIf decTotalDensity < 7 Then
                strFreightClass &= "125"
            ElseIf decTotalDensity < 8 Then
                strFreightClass &= "110"
            ElseIf decTotalDensity < 10 Then
                strFreightClass &= "100"
            ElseIf decTotalDensity < 12 Then
                strFreightClass &= "92.5"
            ElseIf decTotalDensity < 15 Then
                strFreightClass &= "85"
            ElseIf decTotalDensity < 17 Then
                strFreightClass &= "77.5"
            ElseIf decTotalDensity < 20 Then
                strFreightClass &= "70"
            ElseIf decTotalDensity < 23 Then
                strFreightClass &= "65"
            ElseIf decTotalDensity < 26 Then
                strFreightClass &= "60"
            ElseIf decTotalDensity < 30 Then
                strFreightClass &= "55"
            Else
                strFreightClass &= "50"
            End If
        Else
            If decTotalDensity < 0.5 Then
                strFreightClass &= "500"
            ElseIf decTotalDensity < 1 Then
                strFreightClass &= "400"
            ElseIf decTotalDensity < 2 Then
                strFreightClass &= "300"
            ElseIf decTotalDensity < 4 Then
                strFreightClass &= "250"
            ElseIf decTotalDensity < 6 Then
                strFreightClass &= "175"
            ElseIf decTotalDensity < 8 Then
                strFreightClass &= "125"
            ElseIf decTotalDensity < 10 Then
                strFreightClass &= "100"
            ElseIf decTotalDensity < 12 Then
                strFreightClass &= "92.5"
            ElseIf decTotalDensity < 15 Then
                strFreightClass &= "85"
            ElseIf decTotalDensity < 22.5 Then
                strFreightClass &= "70"
            ElseIf decTotalDensity < 30 Then
                strFreightClass &= "65"
            ElseIf decTotalDensity < 40 Then
                strFreightClass &= "60"
            ElseIf decTotalDensity < 50 Then
                strFreightClass &= "55"
            Else
                strFreightClass &= "50"
            End If
        End If

        Return strFreightClass

    End Function

    ''' <summary>
    ''' Calculates the cube of a given package, depending on system of measurement.
    ''' </summary>
    ''' <param name="intPallets">The number of pallets on this shipment - takes precedence over pieces</param>
    ''' <param name="intPieces">If no pallets have been specified, this parameter controls the number of pieces in the unit -- secondary to the number of pallets</param>
    ''' <param name="decLength">The length of the package</param>
    ''' <param name="decWidth">The width of the package</param>
    ''' <param name="decHeight">The height of the package</param>
    ''' <param name="strSystemOfMeasurement">The system of measurement that decLength, decWidth, and decHeight are specified in</param>
    ''' <returns>The cube of the specified package.</returns>
    ''' <remarks>English sys is in US Feet; Metric is in Meters</remarks>
    Public Shared Function CalculateCube(intPallets As Integer, intPieces As Integer, decLength As Decimal, decWidth As Decimal, decHeight As Decimal, strSystemOfMeasurement As String) As Decimal

        Dim decCube As Decimal
        Dim intUnits As Integer

        If intPallets > 0 Then
            intUnits = intPallets
        Else
            intUnits = intPieces
        End If
        intUnits = CInt(IIf(intUnits = 0, 1, intUnits))

        If strSystemOfMeasurement = "English" Then
            ' 1728 is 12 cubed, so inch dimensions give cubic feet. Two pallets of 48 x 40 x 50
            ' give 192000 / 1728 = 111.1.
            decCube = intUnits * decLength * decWidth * decHeight / 1728
        ElseIf strSystemOfMeasurement = "Metric" Then
            ' 1,000,000 is 100 cubed, so centimeter dimensions give cubic meters.
            decCube = intUnits * decLength * decWidth * decHeight / 1000000
        Else
            Throw New Exception("Measurement system '" & strSystemOfMeasurement & "' is not currently supported.")
        End If

        Return decCube

    End Function
    ''' <summary>
    ''' Given an array of rows from the LoadOrderItems table, totals the contained items in linear feet or meters (based on pallet count for the entire order).
    ''' </summary>
    ''' <param name="strSystemOfMeasurement">The system of measurement to represent the total linear space: metric or English</param>
    ''' <param name="objDRItems">The array of rows from the LoadOrderItems table for which to total linear space</param>
    ''' <returns>The linear feet or meters of the rows in the given array.</returns>
    ''' <remarks>Accounts for wrapback</remarks>
    Public Shared Function CalculateLength(ByVal strSystemOfMeasurement As String, objDRItems As DataRow()) As Decimal

        Dim objDRItem As DataRow
        Dim intPallets As Integer
        Dim decLengthCheck As Decimal
        Dim decLength As Decimal

        ' An empty array leaves both the longest length and the pallet count at 0, so the result
        ' is 0.
        For Each objDRItem In objDRItems

            decLengthCheck = Convert.ToDecimal(clsStringFunctions.Nz(objDRItem("Length"), 0))

            ' For any system other than "Metric", item lengths are taken as inches and divided by
            ' 12.
            If strSystemOfMeasurement <> "Metric" Then
                'convert any other unit (other than metric) from inches to feet
                decLengthCheck /= 12.0
            Else
                'convert metric from centimeters to feet
                decLengthCheck /= 30.48
            End If

            ' Only the single longest item is kept; item lengths are not added together.
            If decLengthCheck > decLength Then
                decLength = decLengthCheck 'store this item's Length if it's greater than the max length
            End If

            ' Only "Pallet" or a blank package type adds to the pallet count. The spelling must
            ' match the "Pallet" entry in GetPackageTypes, or pallets entered through that list
            ' would be ignored.
            If objDRItem("PackageType").ToString = "Pallet" Or objDRItem("PackageType").ToString = "" Then
                'add pallets to the running pallet total
                'if there are no pallets on this item, add just one
                If clsStringFunctions.Nz(objDRItem("Pallets"), 0) = 0 Then
                    ' A pallet-type item with a null or zero pallet count still takes one pallet
                    ' position.
                    intPallets += 1
                Else
                    intPallets += objDRItem("Pallets")
                End If
            End If

        Next objDRItem

        'round units up to the nearest 2
        decLengthCheck = CDec(Math.Ceiling(intPallets / 2) * 4)
        ' The floor just computed allows 4 per pair of pallets. Because "/" gives a fractional
        ' result, an odd count rounds up: 5 pallets make 3 pairs, giving 12 feet. The longest item
        ' wins only if it exceeds that floor, so 150 inches (12.5 feet) gives 12.5.
        If decLength > decLengthCheck Then decLengthCheck = decLength 'use actual length if it's larger than the minimum

        'convert length to meters
        If strSystemOfMeasurement = "Metric" Then
            ' Up to here the value is in feet, because the floor above is in feet. Dividing by
            ' feet per meter converts it, so 12 feet becomes about 3.7.
            decLengthCheck = decLengthCheck / 3.28083989501312
        End If

        ' Math.Round on a Decimal with no mode rounds halves to even, so 12.25 gives 12.2, not
        ' 12.3. This differs from TFRound, which rounds halves away from zero.
        Return Math.Round(decLengthCheck, 1)

    End Function

    ''' <summary>
    ''' Rounds a number with awareness to its positive/negative status, rounding halves away from zero
    ''' </summary>
    ''' <param name="douValue">The double to round</param>
    ''' <param name="intDigits">The number of digits to round to</param>
    ''' <returns>The rounded-off number</returns>
    Public Shared Function TFRound(douValue As Double, _
                                   intDigits As Integer) As Object

        Dim intSign As Integer
        Dim douFactor As Double
        Dim douTemp As Double

        ' The sign is taken off and restored afterward, so halves round away from zero in both
        ' directions: 2.5 gives 3 and -2.5 gives -3. A zero value stays 0.
        intSign = Math.Sign(douValue)
        douFactor = Math.Pow(10, intDigits)
        ' Adding 0.5 before Floor rounds halves up on the absolute value, scaled by 10 to the
        ' power of intDigits.
        douTemp = Math.Floor((Math.Abs(douValue) * douFactor) + 0.5)
        ' The result is a boxed Double, so Decimal callers must convert it with CDec.
        Return (intSign * douTemp / douFactor)

    End Function

    ''' <summary>
    ''' Calculates the charge amount of a particular charge, given its unit charge, unit quantity, and rate type.
    ''' </summary>
    ''' <param name="tfdecUnitCharge">The cost per unit of the charge to be calculated.</param>
    ''' <param name="tfdecUnitQuantity">The quantity of units on which this charge should be calculated.</param>
    ''' <param name="strRateType">Indicates the rate type of the charge to be calculated: "Flat Charge", "Per CWT", "% of Net", "% of Gross", or "% of COD Amt".  Numeric rate type IDs (1, 3, 13, 14, etc.) are also supported.</param>
    ''' <param name="strChargeType">Indicates the charge type.  If the charge rate type is either "% of Net" or "% of Gross", then the charge type must be supplied so it can be omitted when counting the total accessorial charges to be used in the calculation; can be omitted for other rate types.</param>
    ''' <param name="objDTCharges">A data table containing each charge for the given line item.  Used to determine a % of net/gross charge value.</param>
    ''' <param name="intCurrencyPrecision">The precision in number of digits after the decimal point to round the final result.</param>
    ''' <returns>The rounded charge amount of the given charge.</returns>
    Public Shared Function CalculateChargeAmount(tfdecUnitCharge As Decimal, tfdecUnitQuantity As Decimal, _
                                                 strRateType As String, strChargeType As String, objDTCharges As DataTable, _
                                                 intCurrencyPrecision As Integer) As Decimal

        Dim tfdecChargeAmount As Decimal
        Dim objDRCharge As DataRow
        Dim tfdecTotalCharges As Decimal
        Dim tfdecTotalAccessorialCharges As Decimal

        Try

            'figure out the charge's rate type
            'if the rate type is given as a full description, convert it to a rate type number
            Dim intRateTypeID As Integer

            'get the rate type ID
            Try
                ' Numeric IDs pass straight through. Text, or numbers with decimals such as
                ' "12.5", fail to parse and fall back to 0, which triggers the description lookup
                ' below.
                intRateTypeID = Integer.Parse(strRateType)
            Catch ex As Exception
                intRateTypeID = 0
            End Try

            'convert the full description into a rate type number
            If intRateTypeID = 0 Then
                ' Descriptions must match exactly. Anything not listed stays at 0.
                Select Case strRateType
                    Case "Flat Charge"
                        intRateTypeID = clsTFEnums.RateTypeID.FlatCharge

                    Case "Per CWT"
                        intRateTypeID = clsTFEnums.RateTypeID.PerCWT

                    Case "% of Net"
                        intRateTypeID = clsTFEnums.RateTypeID.PercentOfNet

                    Case "% of Gross"
                        intRateTypeID = clsTFEnums.RateTypeID.PercentOfGross

                    Case "% of COD Amt"
                        intRateTypeID = clsTFEnums.RateTypeID.PercentOfCODAmt
                End Select
            End If

            Select Case intRateTypeID
                Case clsTFEnums.RateTypeID.FlatCharge
                    tfdecChargeAmount = tfdecUnitCharge

                Case clsTFEnums.RateTypeID.PerCWT, clsTFEnums.RateTypeID.PerCWTOver
                    ' The quantity is counted in hundreds. A unit charge of 25 on a quantity of
                    ' 1250 gives 25 x 12.5 = 312.50.
                    tfdecChargeAmount = tfdecUnitCharge * (tfdecUnitQuantity / 100.0)

                Case clsTFEnums.RateTypeID.PercentOfNet, clsTFEnums.RateTypeID.PercentOfGross

                    Select Case strChargeType
                        ' A base charge that is itself a percent-of-total charge gets 0. This
                        ' keeps it from being counted inside the total it is a percentage of.
                        Case "Deficit", "Freight", "Minimum Adjustment"
                            tfdecChargeAmount = 0

                        Case Else
                            For Each objDRCharge In objDTCharges.Rows
                                Select Case clsStringFunctions.Nz(objDRCharge("ChargeType"))
                                    ' Only these five charge types make up the total. Any other
                                    ' accessorial row in objDTCharges has no effect on a percent
                                    ' charge.
                                    Case "Deficit", "Freight", "Minimum Adjustment", "Discount", "Rebate"
                                        'add these charges to the total of all charges for this item
                                        tfdecTotalCharges += objDRCharge("ChargeAmount")

                                        'increment the total accessorial cost variables only if the charge type is not "Discount" AND not "Rebate"
                                        Select Case objDRCharge("ChargeType")
                                            Case "Discount", "Rebate"
                                                'skip the increment of accessorial cost if this charge is a discount or a rebate
                                            Case Else
                                                tfdecTotalAccessorialCharges += clsStringFunctions.Nz(objDRCharge("ChargeAmount"), 0)
                                        End Select
                                End Select
                            Next objDRCharge

                            ' Rate 13 uses the total including discounts and rebates. With Freight
                            ' 1000 and Discount -200, a unit charge of 5 gives 5% of 800 = 40.
                            If intRateTypeID = clsTFEnums.RateTypeID.PercentOfNet Then
                                tfdecChargeAmount = (tfdecUnitCharge / 100.0) * tfdecTotalCharges
                            ElseIf intRateTypeID = clsTFEnums.RateTypeID.PercentOfGross Then
                                ' Rate 14 leaves out discounts and rebates. With the same rows, a
                                ' unit charge of 5 gives 5% of 1000 = 50.
                                tfdecChargeAmount = (tfdecUnitCharge / 100.0) * tfdecTotalAccessorialCharges
                            End If
                    End Select

                Case clsTFEnums.RateTypeID.PercentOfCODAmt
                    ' The unit charge is a percentage of the quantity. A unit charge of 2 on 5000
                    ' gives 100.
                    tfdecChargeAmount = (tfdecUnitCharge / 100.0) * tfdecUnitQuantity

                Case Else
                    ' This also covers rate type 0, which results from an unrecognized
                    ' description, so those charges are multiplied out as unit charge x quantity.
                    tfdecChargeAmount = tfdecUnitCharge * tfdecUnitQuantity

            End Select

            ' The final amount is rounded through TFRound, halves away from zero, at the currency
            ' precision. For example, 312.505 at precision 2 gives 312.51.
            Return CDec(TFRound(tfdecChargeAmount, intCurrencyPrecision))

        Catch ex As Exception
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Given a contact's e-mail address, fax number, and phone number, returns the way a load tender for that contact should be sent.
    ''' </summary>
    ''' <param name="strEmailAddress">The contact's email address</param>
    ''' <param name="strFaxNumber">The contact's fax number</param>
    ''' <param name="strPhoneNumber">The contact's phone number</param>
    ''' <returns>"Email" if the email address is valid, "Fax" if the email is invalid and the fax number is present, "Phone" if the email and fax are invalid and the phone number is present, or "" if all are invalid.</returns>
    Public Shared Function GetContactPersonDeliveryMethod(strEmailAddress As String, strFaxNumber As String, strPhoneNumber As String) As String

        'email first
        If clsStringFunctions.IsValidEmail(strEmailAddress) = True Then Return "Email"

        'fax second
        If strFaxNumber.ToString <> "" Then Return "Fax"

        'phone last
        If strPhoneNumber.ToString <> "" Then Return "Phone"

        ' This is reached only when the email is invalid and both fax and phone are empty. Fax and
        ' phone must not be Nothing, because calling ToString on them would throw.
        Return ""

    End Function

    ''' <summary>
    ''' Uses the paymentTermID/NumberOfDays paired data to select a string describing the payment terms.
    ''' </summary>
    ''' <param name="intPaymentTerms">Integer indicating what means of representing the payment terms to use</param>
    ''' <param name="strPaymentTermsDescription">A text description of the payment terms that is returned as-is if it exists</param>
    ''' <param name="intNumberOfDays">The number of days of the payment terms</param>
    ''' <returns>The description if given; otherwise <paramref name="intPaymentTerms"/> if it's between 0 and 999, or <paramref name="intNumberOfDays"/>.</returns>
    Public Shared Function GetPaymentTermsString(intPaymentTerms As Integer, strPaymentTermsDescription As String, intNumberOfDays As Integer) As String

        'text terms go straight through
        If strPaymentTermsDescription <> "" Then Return strPaymentTermsDescription
        'if between 0 and 999, the terms value itself is used
        If intPaymentTerms >= 0 And intPaymentTerms < 1000 Then Return intPaymentTerms.ToString
        'otherwise, use the number of days
        Return intNumberOfDays.ToString

    End Function

    ''' <summary>
    ''' Uses the paymentTermID/NumberOfDays paired data to select a numeric value determining the number of days of payment terms
    ''' </summary>
    ''' <param name="intPaymentTerms">Integer indicating what means of representing the payment terms to use</param>
    ''' <param name="intNumberOfDays">The default value used for the number of days if the payment terms are not between 0 and 999</param>
    ''' <returns>The number of days of payment terms between <paramref name="intPaymentTerms"/> and <paramref name="intNumberOfDays"/></returns>
    Public Shared Function GetPaymentTermsDays(intPaymentTerms As Integer, intNumberOfDays As Integer) As Integer

        ' Same 0–999 rule as GetPaymentTermsString. Terms 30 with 45 days gives 30. Terms 1000 or
        ' -1 with 45 days gives 45.
        If intPaymentTerms >= 0 And intPaymentTerms < 1000 Then
            'numbers within this range replace the number of days
            intNumberOfDays = intPaymentTerms
        End If
        Return intNumberOfDays

    End Function

    ''' <summary>
    ''' Returns a nicely formatted dropdown list of package types, determined by coordination with the client.
    ''' </summary>
    ''' <returns>The array of the package type, to be used as a selection dropdown list.</returns>
    Public Shared Function GetPackageTypes() As ArrayList

        ' The list order is the display order. A new list is built on every call, so a caller may
        ' change its copy.
        Return New ArrayList(New String() {"Bag", "Box", "Bundle", "Carton", "Crate", "Cylinder", "Drum", "Misc", "Pallet", "Piece", "Reel", "Roll", "Skid", "Tank", "Tote", "Tube", "Full Load"})

    End Function

    ''' <summary>
    ''' Accepts a date object and a time object that represent the date and time to be stored in SQL Server, validates the date and time, and returns a value that 
    ''' should be saved in SQL Server.  If the date and time are valid, they will be combined into a single date object.  If the date is valid but the time is not, the beginning of the day
    ''' will be used.  If neither is valid, null will be returned.  A valid time without a valid date is placed on 1/1/1753.
    ''' </summary>
    ''' <param name="objDate">The date to be saved, as a yyyymmdd integer</param>
    ''' <param name="objTime">The time of day to save for this date</param>
    ''' <returns>The date and time, either as a date or null, to be saved in the database</returns>
    Public Shared Function SQLDateTimeOrNull(objDate As Object, objTime As Object) As Object

        Dim bDateIsValid As Boolean = True
        Dim bTimeIsValid As Boolean = True
        Dim intHour As Integer = 0, intMinute As Integer = 0
        Dim dtDate As Date

        'evaluate the date
        If IsDBNull(objDate) = True Then
            'no date
            bDateIsValid = False
        ElseIf IsNumeric(objDate) = False Then
            'invalid date
            bDateIsValid = False
        Else
            'date is viable at this point; now verify that it's a valid date
            If IsSQLDate(CInt(objDate)) = True Then
                ' IsSQLDate(Integer) has already run this conversion successfully, so dtDate is a
                ' real date here.
                dtDate = ConvertIntegerToDate(CInt(objDate))
            Else
                bDateIsValid = False
            End If
        End If

        'evaluate the time
        If IsDBNull(objTime) Then
            'no time
            bTimeIsValid = False
        ElseIf IsDate(objTime) = False Then
            'invalid time
            bTimeIsValid = False
        End If

        ' Both parts are checked before anything is built, so an input with no valid date and no
        ' valid time is stored as DBNull.
        If bDateIsValid = False And bTimeIsValid = False Then
            'no date or time is valid, we have a null date
            Return DBNull.Value
        End If

        'populate date and time values
        If bTimeIsValid = True Then
            ' Only hour and minute are kept. Seconds, and any date part of objTime, are dropped.
            intHour = DatePart(DateInterval.Hour, CDate(objTime))
            intMinute = DatePart(DateInterval.Minute, CDate(objTime))
        End If

        If bDateIsValid = True Then
            ' With a valid date and no valid time, hour and minute stay 0, giving midnight.
            Return New Date(Year(dtDate), Month(dtDate), Day(dtDate), intHour, intMinute, 0)
        Else
            ' The year-1753 placeholder date is the lowest value IsSQLDate accepts and the lowest
            ' SQL Server's datetime type stores.
            Return New Date(1753, 1, 1, intHour, intMinute, 0)
        End If

    End Function

    ''' <summary>
    ''' Accepts a date object and a time object that represent the date and time to be stored in SQL Server, validates the date and time, and returns a value that 
    ''' should be saved in SQL Server.  If the date and time are valid, they will be combined into a single date object.  If the date is valid but the time is not, the beginning of the day
    ''' will be used.  If neither is valid, then a clear date (1/1/1753) will be returned.  A valid time without a valid date is placed on 1/1/1753.
    ''' </summary>
    ''' <param name="objDate">The date to be saved, as a yyyymmdd integer</param>
    ''' <param name="objTime">The time of day to save for this date</param>
    ''' <returns>The date and time to be saved in the database; will be a date object rather than an integer</returns>
    Public Shared Function SQLDateTimeOrClear(objDate As Object, objTime As Object) As Object

        Dim bDateIsValid As Boolean = True
        Dim bTimeIsValid As Boolean = True
        Dim intHour As Integer = 0, intMinute As Integer = 0
        Dim dtDate As Date

        'evaluate the date
        If IsDBNull(objDate) = True Then
            'no date
            bDateIsValid = False
        ElseIf IsNumeric(objDate) = False Then
            'invalid date
            bDateIsValid = False
        Else
            'date is viable at this point; now verify that it's a valid date
            If IsSQLDate(CInt(objDate)) = True Then
                dtDate = ConvertIntegerToDate(CInt(objDate))
            Else
                bDateIsValid = False
            End If
        End If

        'evaluate the time
        If IsDBNull(objTime) Then
            'no time
            bTimeIsValid = False
        ElseIf IsDate(objTime) = False Then
            'invalid time
            bTimeIsValid = False
        End If

        ' Unlike SQLDateTimeOrNull, no valid input gives the midnight placeholder. That is the
        ' same value as a valid 00:00 time with no date.
        If bDateIsValid = False And bTimeIsValid = False Then
            'no date or time is valid, we have a cleared date
            Return New Date(1753, 1, 1)
        End If

        'populate date and time values
        If bTimeIsValid = True Then
            intHour = DatePart(DateInterval.Hour, CDate(objTime))
            intMinute = DatePart(DateInterval.Minute, CDate(objTime))
        End If

        If bDateIsValid = True Then
            Return New Date(Year(dtDate), Month(dtDate), Day(dtDate), intHour, intMinute, 0)
        Else
            Return New Date(1753, 1, 1, intHour, intMinute, 0)
        End If

    End Function

    ''' <summary>
    ''' Indicates if a given date can be saved in SQL Server.
    ''' </summary>
    ''' <param name="dat">The date to test for SQL validity</param>
    ''' <returns>True if the given date can be saved in SQL Server, false if not</returns>
    ''' <remarks>"SQL Server" in this case refers to the versions supported in the application, not necessarily all of SQL Server</remarks>
    Public Shared Function IsSQLDate(dat As Date) As Boolean
        'handle null values
        If dat = Nothing Then
            ' Nothing here is Date.MinValue, which SQL Server's datetime type cannot store.
            Return False
        ElseIf dat < #1/1/1753# Then
            Return False
        ElseIf dat > #12/31/9999# Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Indicates if a given integer can be converted to a date that can be saved in SQL Server.
    ''' </summary>
    ''' <param name="int">The SQL integer to converted and tested for SQL validity</param>
    ''' <returns>True if the given integer can be converted to a SQL Server date, false if not</returns>
    ''' <remarks>"SQL Server" in this case refers to the versions supported in the application, not necessarily all of SQL Server</remarks>
    Public Shared Function IsSQLDate(int As Integer) As Boolean
        Dim dtDate As Date

        'handle null values
        dtDate = ConvertIntegerToDate(int)
        ' A malformed integer comes back as MinValue and fails here. Well-formed years 1000–1752
        ' fail the lower bound instead.
        If dtDate = Nothing Then
            Return False
        ElseIf dtDate < #1/1/1753# Then
            Return False
        ElseIf dtDate > #12/31/9999# Then
            Return False
        Else
            Return True
        End If
    End Function

End Class
End Namespace
