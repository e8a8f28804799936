''' <summary>
''' Gathers the program's fixed numeric codes into enumerations nested in one class, so other code
''' refers to them as clsTFEnums.LoadStatusID.Delivered and so on instead of bare integers; the
''' class has no other members. Every member carries an explicit value, so comparisons and stored
''' values use that number, not the order of declaration. Several enums list members out of numeric
''' order, and many define no 0 member, so a variable of such a type left at its default holds 0,
''' which matches no name. Keywords used as names, such as New, Call and Partial, are bracketed.
''' </summary>
Public Class clsTFEnums
    Enum Company
        CompanySource = 4
    End Enum
    Enum ContactAddressTypeID
        CarrierBillTo = 1
        CODRemitTo = 2
    End Enum

    Enum CustomerOrderStatusID
        [New] = 1
        Open = 2
        Load = 3
        Submitted = 4
        Canceled = 5
        Hold = 6
    End Enum
    Enum ContactEventTypeID
        ''' <summary>
        ''' Note = 5 matches EventTypeID.Note, while 1 here is Call but RecordCreated there, so the
        ''' two enums share numbers without sharing meanings.
        ''' </summary>
        [Call] = 1
        Note = 5
    End Enum

    Enum CustomerPricingMethodID
        UseCarrierRate = 1
        MarkUpNetFreightByPercentage = 2
        DiscountGrossRate = 3
        MarkUpNetFreightByDollars = 4
        UseAuditProfileBenchmarkRate = 5
        UseAuditProfileBillingMethod = 6
        MarkUpAuditProfileBenchmarkRateByPercentage = 7
        MarkUpAuditProfileBillingMethodByPercentage = 8
        MarkUpNetFreightByPercentagePlusMinimumMarkup = 9
        MarkUpFreightFuelDiscountByPercentage = 10
        CostPlusFlatFactor = 11
        PercentOfCurrentCustomerTotal = 12
        PercentOfCurrentGrossMargin = 13
        PercentOfDiscountedPublishedTotal = 14
        PercentOfGrossWhenCostPlus = 15
        FlatFactor = 16
        AsBilled = 17
        AsBilledDiscounted = 18
        TF = 19
    End Enum

    Enum DataImportID
        HOUWDailyDownload = 1
        IxvimexDownload = 2
        FedExCSV = 3
        NEMFCSV = 4
        AACTCSV = 5
        RDFSCSV = 6
        DAYREDI = 7
        ODFLCSV = 8
        HMESCSV = 9
        SEFL_EDI_210_4030 = 10
        AVRTCSV = 11
        IxvimexCSV = 12
        NeptuneCSV = 13
        TelrevelCSV = 14
    End Enum

    Enum DriverStatusID
        Available = 1
        Assigned = 2
        ''' <summary>
        ''' Dispatched = 6 is listed before InTransit = 3, so ordering by value gives Available,
        ''' Assigned, InTransit, Unavailable, Dispatched. There is no 4 in this enum.
        ''' </summary>
        Dispatched = 6
        InTransit = 3
        Unavailable = 5
    End Enum

    Enum EquipmentStatusID
        Available = 1
        Assigned = 2
        ''' <summary>
        ''' Same out-of-order Dispatched = 6 as DriverStatusID. Here 4 is Dropped, and Loaded and
        ''' Reserved continue at 7 and 8.
        ''' </summary>
        Dispatched = 6
        InTransit = 3
        Dropped = 4
        OutOfService = 5
        Loaded = 7
        Reserved = 8
    End Enum

    Enum EventTypeID
        AllNotifications = -10      'This ID should NEVER be saved into the DB
        ''' <summary>
        ''' Zero is the value an unassigned EventTypeID variable holds, so it reads as Undefined
        ''' rather than as an unnamed number.
        ''' </summary>
        Undefined = 0
        RecordCreated = 1
        RecordSaved = 2
        RecordDeleted = 3
        StatusChange = 4
        Note = 5
        Tracking = 6
        Assigned = 7
        Unassigned = 8
        Dispatched = 9
        Pickup = 10
        Delivery = 11
        LocationUpdate = 12
        EquipmentDropped = 13
        RatingPerformed = 14
        TFTrack = 15
        RateWareCalled = 16
        TrackingNotificationSent = 17
        DeliveryNotificationSent = 18
        RateShopPerformed = 19
        DispatchCanceled = 20
        BillOfLadingFaxedOrEmailed = 21
    End Enum

    Enum ImageResourceType
        File = 1
        HttpURL = 2
    End Enum
    Enum ImageSourceTypes
        TFConnectUserUpload = 1
        WebPortalUserUpload = 2
        AutomatedJob = 3
        ImageServer = 4
    End Enum
    Enum ImageTypes
        BillOfLading = 1
        ProofOfDelivery = 2
        WeightCertificate = 3
        Invoice = 4
        RateConfirmation = 5
        CreditCardReceipt = 6
        RebillNotice = 7
        InsurancePolicy = 8
        ClaimInformation = 9
        CancellationForm = 10
        Photo = 11
        CommercialInvoices = 12
        CustomsForm = 13
        Other = 14
        CarrierQuote = 15
        CarrierPacket = 16
        LetterOfAuthorization = 17

    End Enum

    Enum LoadOrderStatusID
        Available = 1
        Assigned = 2
        ''' <summary>
        ''' Same names and numbers as LoadStatusID below, only declared in a different order.
        ''' </summary>
        Dispatched = 6
        InTransit = 3
        Delivered = 4
        Canceled = 5
        LostOrReturned = 7
    End Enum
    Enum LoadStatusID
        Available = 1
        Assigned = 2
        InTransit = 3
        Delivered = 4
        Canceled = 5
        ''' <summary>
        ''' The numbers match LoadOrderStatusID member for member, so converting between the two by
        ''' integer value keeps the same name.
        ''' </summary>
        Dispatched = 6
        LostOrReturned = 7
    End Enum
    Enum LoadTypeID
        Brokerage = 1
        Dedicated = 2
        Mixed = 3
        RouteOnly = 4
        RouteAndPayBill = 5
        RouteAndPayQuote = 6
        Audit = 7
        Hold = 8
    End Enum

    Enum NotificationEventTypeID
        CreateQuoteFromPortal = 1
        CreateOrderFromPortal = 2
        CreateLoadFromPortal = 3
        RejectCarrierBid = 4
        ReceiveCarrierBidFromPortal = 5
        PostingInvitation = 6
        WebLoginPasswordReset = 7
        CreateNewWebLogin = 8
        CreateClaimFromPortal = 9
        WebServiceCallGetRates = 10
        WebServiceCallGetQuickQuote = 11
        SendShippingDocument = 12
    End Enum

    Enum OrderSourceTypeID
        CustomerOrder = 1
        Load = 2
        SystemIntegration = 3
    End Enum

    Enum PaymentStatus
        ''' <summary>
        ''' None = 0 is what an unassigned PaymentStatus holds. New sits at 6 rather than at the
        ''' start.
        ''' </summary>
        None = 0
        Approved = 1
        Hold = 2
        Rejected = 3
        EDIIn = 4
        EDIMatch = 5
        [New] = 6
    End Enum

    Enum PaymentStatusReason
        NoBillOfLading = 1
        ClaimPending = 2
        IncorrectRateBase = 3
        IncorrectMinimum = 4
        IncorrectDiscount = 5
        IncorrectBillTo = 6
        IncorrectAccessorial = 7
        IncorrectWeight = 8
        IncorrectClass = 9
        Coding = 10
        NoWeightCertificate = 11
        NegotiatedPricing = 12
        Misc = 13
        ''' <summary>
        ''' Jumps to 99 after Misc = 13, so the values do not form a contiguous range.
        ''' </summary>
        WaitingOnInvoice = 99
    End Enum

    Enum PickupRequestTypeID
        None = 0
        EDispatchOrEmail = 1
        EmailToSubscriber = 2
    End Enum

    Enum RateTypeID
        FlatCharge = 1
        PerPound = 2
        PerCWT = 3
        PerMile = 4
        PerPiece = 5
        PerStop = 6
        PerKilo = 7
        PerPoundDim = 8
        PerKiloDim = 9
        PerCWTDim = 10
        PerKm = 11
        PerPallet = 12
        PercentOfNet = 13
        PercentOfGross = 14
        PerHour = 15
        PerDay = 16
        PercentOfCODAmt = 17
        PerCWTOver = 18
        PerLengthUnit = 19
    End Enum

    Enum RouteShipmentStatusID
        [New] = 1
        Open = 2
        Load = 3
        ''' <summary>
        ''' Shared names keep the CustomerOrderStatusID numbers, but there is no 4 and no 6 here.
        ''' </summary>
        Canceled = 5
    End Enum
    Enum ServiceGuideResult
        ''' <summary>
        ''' Values step by 10 from 10 to 80, and AnErrorOccurred stands apart at 1000. Zero is not a
        ''' member.
        ''' </summary>
        TransitTimeFound = 10
        ServiceGuideOutOfDate = 20
        NoServiceGuideAvailable = 30
        OriginPointNotServiced = 40
        DestinationPointNotServiced = 50
        IneralLawBasedCodeProblem = 60
        NoServeDayFound = 70
        NoDayAfterCutoff = 80
        AnErrorOccurred = 1000
    End Enum
    Enum ServiceModeID
        ''' <summary>
        ''' None = 0 is also the default of an unset ServiceModeID.
        ''' </summary>
        None = 0
        Air = 1
        Local = 2
        LTL = 3
        Parcel = 4
        FTL = 5
        [Partial] = 6
        FCL = 7
        LCL = 8
        Intermodal = 9
        Drayage = 10
    End Enum

    Enum WorkflowStatusID
        None = 0
        OnHold = 1
        WaitingForRateConf = 2
        ConfirmPayment = 3
        ReadyForDispatch = 4
        NeedsReview = 5
    End Enum

End Class
