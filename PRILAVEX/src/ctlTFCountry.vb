' A ComboBox subclass that fills itself with a fixed, drop-down-only list of ComboItem entries and
' exposes the chosen entry's code through a string Value property. The constructor builds the
' whole list once, with a blank entry first. Reading Value returns the selected item's Value, or
' pobjUser.DefaultCountry when nothing is selected. Writing Value scans the items for a matching
' code and falls back to the blank entry at index 0. Option Compare Text makes that scan
' case-insensitive. The two overrides at the end only forward to the base class, so list handling
' is standard ComboBox behavior.
Option Compare Text

''' <summary>
''' Items are expected to be ComboItem instances throughout, since both the getter's CType and the
''' setter's typed For Each loop cast every element to ComboItem.
''' </summary>
Public Class ctlTFCountry
    Inherits ComboBox

#Region "Member Variables"
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Builds the complete item list on every construction, so each instance carries its own copy
    ''' and needs no data binding to be usable.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' DropDownList stops the user from typing free text, so the selection can only ever be one
        ' of the items added below, or none.
        DropDownStyle = ComboBoxStyle.DropDownList
        ' Widens only the opened list to 150 pixels, so long names such as "Congo, The Democratic
        ' Republic of the" have more room without changing the closed control's width.
        DropDownWidth = 150

        ' This blank entry must stay first, because the Value setter falls back to SelectedIndex =
        ' 0 when no code matches. Moving it would make unknown codes silently select a real entry
        ' instead.
        Items.Add(New ComboItem("", 0, ""))
        Items.Add(New ComboItem("AD", 0, "Andorra, Principality of"))
        Items.Add(New ComboItem("AE", 0, "United Arab Emirates"))
        Items.Add(New ComboItem("AF", 0, "Afghanistan, Islamic State of"))
        Items.Add(New ComboItem("AG", 0, "Antigua and Barbuda"))
        Items.Add(New ComboItem("AI", 0, "Anguilla"))
        Items.Add(New ComboItem("AL", 0, "Albania"))
        Items.Add(New ComboItem("AM", 0, "Armenia"))
        Items.Add(New ComboItem("AN", 0, "Netherlands Antilles"))
        Items.Add(New ComboItem("AO", 0, "Angola"))
        Items.Add(New ComboItem("AQ", 0, "Antarctica"))
        Items.Add(New ComboItem("AR", 0, "Argentina"))
        Items.Add(New ComboItem("AS", 0, "American Samoa"))
        Items.Add(New ComboItem("AT", 0, "Austria"))
        Items.Add(New ComboItem("AU", 0, "Australia"))
        Items.Add(New ComboItem("AW", 0, "Aruba"))
        Items.Add(New ComboItem("AZ", 0, "Azerbaidjan"))
        Items.Add(New ComboItem("BA", 0, "Bosnia-Herzegovina"))
        Items.Add(New ComboItem("BB", 0, "Barbados"))
        Items.Add(New ComboItem("BD", 0, "Bangladesh"))
        Items.Add(New ComboItem("BE", 0, "Belgium"))
        Items.Add(New ComboItem("BF", 0, "Burkina Faso"))
        Items.Add(New ComboItem("BG", 0, "Bulgaria"))
        Items.Add(New ComboItem("BH", 0, "Bahrain"))
        Items.Add(New ComboItem("BI", 0, "Burundi"))
        Items.Add(New ComboItem("BJ", 0, "Benin"))
        Items.Add(New ComboItem("BM", 0, "Bermuda"))
        Items.Add(New ComboItem("BN", 0, "Brunei Darussalam"))
        Items.Add(New ComboItem("BO", 0, "Bolivia"))
        Items.Add(New ComboItem("BR", 0, "Brazil"))
        Items.Add(New ComboItem("BS", 0, "Bahamas"))
        Items.Add(New ComboItem("BT", 0, "Bhutan"))
        Items.Add(New ComboItem("BV", 0, "Bouvet Island"))
        Items.Add(New ComboItem("BW", 0, "Botswana"))
        Items.Add(New ComboItem("BY", 0, "Belarus"))
        Items.Add(New ComboItem("BZ", 0, "Belize"))
        Items.Add(New ComboItem("CA", 0, "Canada"))
        Items.Add(New ComboItem("CC", 0, "Cocos (Keeling) Islands"))
        Items.Add(New ComboItem("CF", 0, "Central African Republic"))
        ' Entries are shown in the order added, because Sorted is left at its default. That is why
        ' "CF" appears before "CD" here.
        Items.Add(New ComboItem("CD", 0, "Congo, The Democratic Republic of the"))
        Items.Add(New ComboItem("CG", 0, "Congo"))
        Items.Add(New ComboItem("CH", 0, "Switzerland"))
        Items.Add(New ComboItem("CI", 0, "Ivory Coast (Cote D'Ivoire)"))
        Items.Add(New ComboItem("CK", 0, "Cook Islands"))
        Items.Add(New ComboItem("CL", 0, "Chile"))
        Items.Add(New ComboItem("CM", 0, "Cameroon"))
        Items.Add(New ComboItem("CN", 0, "China"))
        Items.Add(New ComboItem("CO", 0, "Colombia"))
        ' Not every code has two letters. Entries such as "COM", "EDU", "GOV", "INT", "MIL", "NET"
        ' and "ORG" have three, so anything storing Value must allow at least three characters.
        Items.Add(New ComboItem("COM", 0, "Commercial"))
        Items.Add(New ComboItem("CR", 0, "Costa Rica"))
        Items.Add(New ComboItem("CS", 0, "Former Czechoslovakia"))
        Items.Add(New ComboItem("CU", 0, "Cuba"))
        Items.Add(New ComboItem("CV", 0, "Cape Verde"))
        Items.Add(New ComboItem("CX", 0, "Christmas Island"))
        Items.Add(New ComboItem("CY", 0, "Cyprus"))
        Items.Add(New ComboItem("CZ", 0, "Czech Republic"))
        Items.Add(New ComboItem("DE", 0, "Germany"))
        Items.Add(New ComboItem("DJ", 0, "Djibouti"))
        Items.Add(New ComboItem("DK", 0, "Denmark"))
        Items.Add(New ComboItem("DM", 0, "Dominica"))
        Items.Add(New ComboItem("DO", 0, "Dominican Republic"))
        Items.Add(New ComboItem("DZ", 0, "Algeria"))
        Items.Add(New ComboItem("EC", 0, "Ecuador"))
        Items.Add(New ComboItem("EDU", 0, "Educational"))
        Items.Add(New ComboItem("EE", 0, "Estonia"))
        Items.Add(New ComboItem("EG", 0, "Egypt"))
        Items.Add(New ComboItem("EH", 0, "Western Sahara"))
        Items.Add(New ComboItem("ER", 0, "Eritrea"))
        Items.Add(New ComboItem("ES", 0, "Spain"))
        Items.Add(New ComboItem("ET", 0, "Ethiopia"))
        Items.Add(New ComboItem("FI", 0, "Finland"))
        Items.Add(New ComboItem("FJ", 0, "Fiji"))
        Items.Add(New ComboItem("FK", 0, "Falkland Islands"))
        Items.Add(New ComboItem("FM", 0, "Micronesia"))
        Items.Add(New ComboItem("FO", 0, "Faroe Islands"))
        Items.Add(New ComboItem("FR", 0, "France"))
        Items.Add(New ComboItem("FX", 0, "France (European Territory)"))
        Items.Add(New ComboItem("GA", 0, "Gabon"))
        ' Both "GB" and "UK" are present as separate entries. Setting Value to either code selects
        ' its own entry, and the getter returns whichever code was chosen.
        Items.Add(New ComboItem("GB", 0, "Great Britain"))
        Items.Add(New ComboItem("GD", 0, "Grenada"))
        Items.Add(New ComboItem("GE", 0, "Georgia"))
        Items.Add(New ComboItem("GF", 0, "French Guyana"))
        Items.Add(New ComboItem("GH", 0, "Ghana"))
        Items.Add(New ComboItem("GI", 0, "Gibraltar"))
        Items.Add(New ComboItem("GL", 0, "Greenland"))
        Items.Add(New ComboItem("GM", 0, "Gambia"))
        Items.Add(New ComboItem("GN", 0, "Guinea"))
        Items.Add(New ComboItem("GOV", 0, "USA Government"))
        Items.Add(New ComboItem("GP", 0, "Guadeloupe (French)"))
        Items.Add(New ComboItem("GQ", 0, "Equatorial Guinea"))
        Items.Add(New ComboItem("GR", 0, "Greece"))
        Items.Add(New ComboItem("GS", 0, "S. Georgia & S. Sandwich Isls."))
        Items.Add(New ComboItem("GT", 0, "Guatemala"))
        Items.Add(New ComboItem("GU", 0, "Guam (USA)"))
        Items.Add(New ComboItem("GW", 0, "Guinea Bissau"))
        Items.Add(New ComboItem("GY", 0, "Guyana"))
        Items.Add(New ComboItem("HK", 0, "Hong Kong"))
        Items.Add(New ComboItem("HM", 0, "Heard and McDonald Islands"))
        Items.Add(New ComboItem("HN", 0, "Honduras"))
        Items.Add(New ComboItem("HR", 0, "Croatia"))
        Items.Add(New ComboItem("HT", 0, "Haiti"))
        Items.Add(New ComboItem("HU", 0, "Hungary"))
        Items.Add(New ComboItem("ID", 0, "Indonesia"))
        Items.Add(New ComboItem("IE", 0, "Ireland"))
        Items.Add(New ComboItem("IL", 0, "Israel"))
        Items.Add(New ComboItem("IN", 0, "India"))
        Items.Add(New ComboItem("INT", 0, "International"))
        Items.Add(New ComboItem("IO", 0, "British Indian Ocean Territory"))
        Items.Add(New ComboItem("IQ", 0, "Iraq"))
        Items.Add(New ComboItem("IR", 0, "Iran"))
        Items.Add(New ComboItem("IS", 0, "Iceland"))
        Items.Add(New ComboItem("IT", 0, "Italy"))
        Items.Add(New ComboItem("JM", 0, "Jamaica"))
        Items.Add(New ComboItem("JO", 0, "Jordan"))
        Items.Add(New ComboItem("JP", 0, "Japan"))
        Items.Add(New ComboItem("KE", 0, "Kenya"))
        Items.Add(New ComboItem("KG", 0, "Kyrgyz Republic (Kyrgyzstan)"))
        Items.Add(New ComboItem("KH", 0, "Cambodia, Kingdom of"))
        Items.Add(New ComboItem("KI", 0, "Kiribati"))
        Items.Add(New ComboItem("KM", 0, "Comoros"))
        Items.Add(New ComboItem("KN", 0, "Saint Kitts & Nevis Anguilla"))
        Items.Add(New ComboItem("KP", 0, "North Korea"))
        Items.Add(New ComboItem("KR", 0, "South Korea"))
        Items.Add(New ComboItem("KW", 0, "Kuwait"))
        Items.Add(New ComboItem("KY", 0, "Cayman Islands"))
        Items.Add(New ComboItem("KZ", 0, "Kazakhstan"))
        Items.Add(New ComboItem("LA", 0, "Laos"))
        Items.Add(New ComboItem("LB", 0, "Lebanon"))
        Items.Add(New ComboItem("LC", 0, "Saint Lucia"))
        Items.Add(New ComboItem("LI", 0, "Liechtenstein"))
        Items.Add(New ComboItem("LK", 0, "Sri Lanka"))
        Items.Add(New ComboItem("LR", 0, "Liberia"))
        Items.Add(New ComboItem("LS", 0, "Lesotho"))
        Items.Add(New ComboItem("LT", 0, "Lithuania"))
        Items.Add(New ComboItem("LU", 0, "Luxembourg"))
        Items.Add(New ComboItem("LV", 0, "Latvia"))
        Items.Add(New ComboItem("LY", 0, "Libya"))
        Items.Add(New ComboItem("MA", 0, "Morocco"))
        Items.Add(New ComboItem("MC", 0, "Monaco"))
        Items.Add(New ComboItem("MD", 0, "Moldavia"))
        Items.Add(New ComboItem("MG", 0, "Madagascar"))
        Items.Add(New ComboItem("MH", 0, "Marshall Islands"))
        Items.Add(New ComboItem("MIL", 0, "USA Military"))
        Items.Add(New ComboItem("MK", 0, "Macedonia"))
        Items.Add(New ComboItem("ML", 0, "Mali"))
        Items.Add(New ComboItem("MM", 0, "Myanmar"))
        Items.Add(New ComboItem("MN", 0, "Mongolia"))
        Items.Add(New ComboItem("MO", 0, "Macau"))
        Items.Add(New ComboItem("MP", 0, "Northern Mariana Islands"))
        Items.Add(New ComboItem("MQ", 0, "Martinique (French)"))
        Items.Add(New ComboItem("MR", 0, "Mauritania"))
        Items.Add(New ComboItem("MS", 0, "Montserrat"))
        Items.Add(New ComboItem("MT", 0, "Malta"))
        Items.Add(New ComboItem("MU", 0, "Mauritius"))
        Items.Add(New ComboItem("MV", 0, "Maldives"))
        Items.Add(New ComboItem("MW", 0, "Malawi"))
        Items.Add(New ComboItem("MX", 0, "Mexico"))
        Items.Add(New ComboItem("MY", 0, "Malaysia"))
        Items.Add(New ComboItem("MZ", 0, "Mozambique"))
        Items.Add(New ComboItem("NA", 0, "Namibia"))
        Items.Add(New ComboItem("NC", 0, "New Caledonia (French)"))
        Items.Add(New ComboItem("NE", 0, "Niger"))
        Items.Add(New ComboItem("NET", 0, "Network"))
        Items.Add(New ComboItem("NF", 0, "Norfolk Island"))
        Items.Add(New ComboItem("NG", 0, "Nigeria"))
        Items.Add(New ComboItem("NI", 0, "Nicaragua"))
        Items.Add(New ComboItem("NL", 0, "Netherlands"))
        Items.Add(New ComboItem("NO", 0, "Norway"))
        Items.Add(New ComboItem("NP", 0, "Nepal"))
        Items.Add(New ComboItem("NR", 0, "Nauru"))
        Items.Add(New ComboItem("NT", 0, "Neutral Zone"))
        Items.Add(New ComboItem("NU", 0, "Niue"))
        Items.Add(New ComboItem("NZ", 0, "New Zealand"))
        Items.Add(New ComboItem("OM", 0, "Oman"))
        Items.Add(New ComboItem("ORG", 0, "Non-Profit Making Organisations (sic)"))
        Items.Add(New ComboItem("PA", 0, "Panama"))
        Items.Add(New ComboItem("PE", 0, "Peru"))
        Items.Add(New ComboItem("PF", 0, "Polynesia (French)"))
        Items.Add(New ComboItem("PG", 0, "Papua New Guinea"))
        Items.Add(New ComboItem("PH", 0, "Philippines"))
        Items.Add(New ComboItem("PK", 0, "Pakistan"))
        Items.Add(New ComboItem("PL", 0, "Poland"))
        Items.Add(New ComboItem("PM", 0, "Saint Pierre and Miquelon"))
        Items.Add(New ComboItem("PN", 0, "Pitcairn Island"))
        Items.Add(New ComboItem("PR", 0, "Puerto Rico"))
        Items.Add(New ComboItem("PT", 0, "Portugal"))
        Items.Add(New ComboItem("PW", 0, "Palau"))
        Items.Add(New ComboItem("PY", 0, "Paraguay"))
        Items.Add(New ComboItem("QA", 0, "Qatar"))
        Items.Add(New ComboItem("RE", 0, "Reunion (French)"))
        Items.Add(New ComboItem("RO", 0, "Romania"))
        Items.Add(New ComboItem("RU", 0, "Russian Federation"))
        Items.Add(New ComboItem("RW", 0, "Rwanda"))
        Items.Add(New ComboItem("SA", 0, "Saudi Arabia"))
        Items.Add(New ComboItem("SB", 0, "Solomon Islands"))
        Items.Add(New ComboItem("SC", 0, "Seychelles"))
        Items.Add(New ComboItem("SD", 0, "Sudan"))
        Items.Add(New ComboItem("SE", 0, "Sweden"))
        Items.Add(New ComboItem("SG", 0, "Singapore"))
        Items.Add(New ComboItem("SH", 0, "Saint Helena"))
        Items.Add(New ComboItem("SI", 0, "Slovenia"))
        Items.Add(New ComboItem("SJ", 0, "Svalbard and Jan Mayen Islands"))
        Items.Add(New ComboItem("SK", 0, "Slovak Republic"))
        Items.Add(New ComboItem("SL", 0, "Sierra Leone"))
        Items.Add(New ComboItem("SM", 0, "San Marino"))
        Items.Add(New ComboItem("SN", 0, "Senegal"))
        Items.Add(New ComboItem("SO", 0, "Somalia"))
        Items.Add(New ComboItem("SR", 0, "Suriname"))
        Items.Add(New ComboItem("ST", 0, "Saint Tome (Sao Tome) and Principe"))
        Items.Add(New ComboItem("SU", 0, "Former USSR"))
        Items.Add(New ComboItem("SV", 0, "El Salvador"))
        Items.Add(New ComboItem("SY", 0, "Syria"))
        Items.Add(New ComboItem("SZ", 0, "Swaziland"))
        Items.Add(New ComboItem("TC", 0, "Turks and Caicos Islands"))
        Items.Add(New ComboItem("TD", 0, "Chad"))
        Items.Add(New ComboItem("TF", 0, "French Southern Territories"))
        Items.Add(New ComboItem("TG", 0, "Togo"))
        Items.Add(New ComboItem("TH", 0, "Thailand"))
        Items.Add(New ComboItem("TJ", 0, "Tadjikistan"))
        Items.Add(New ComboItem("TK", 0, "Tokelau"))
        Items.Add(New ComboItem("TM", 0, "Turkmenistan"))
        Items.Add(New ComboItem("TN", 0, "Tunisia"))
        Items.Add(New ComboItem("TO", 0, "Tonga"))
        Items.Add(New ComboItem("TP", 0, "East Timor"))
        Items.Add(New ComboItem("TR", 0, "Turkey"))
        Items.Add(New ComboItem("TT", 0, "Trinidad and Tobago"))
        Items.Add(New ComboItem("TV", 0, "Tuvalu"))
        Items.Add(New ComboItem("TW", 0, "Taiwan"))
        Items.Add(New ComboItem("TZ", 0, "Tanzania"))
        Items.Add(New ComboItem("UA", 0, "Ukraine"))
        Items.Add(New ComboItem("UG", 0, "Uganda"))
        Items.Add(New ComboItem("UK", 0, "United Kingdom"))
        Items.Add(New ComboItem("UM", 0, "USA Minor Outlying Islands"))
        Items.Add(New ComboItem("US", 0, "United States"))
        Items.Add(New ComboItem("UY", 0, "Uruguay"))
        Items.Add(New ComboItem("UZ", 0, "Uzbekistan"))
        Items.Add(New ComboItem("VA", 0, "Holy See (Vatican City State)"))
        Items.Add(New ComboItem("VC", 0, "Saint Vincent & Grenadines"))
        Items.Add(New ComboItem("VE", 0, "Venezuela"))
        Items.Add(New ComboItem("VG", 0, "Virgin Islands (British)"))
        Items.Add(New ComboItem("VI", 0, "Virgin Islands (USA)"))
        Items.Add(New ComboItem("VN", 0, "Vietnam"))
        Items.Add(New ComboItem("VU", 0, "Vanuatu"))
        Items.Add(New ComboItem("WF", 0, "Wallis and Futuna Islands"))
        Items.Add(New ComboItem("WS", 0, "Samoa"))
        Items.Add(New ComboItem("YE", 0, "Yemen"))
        Items.Add(New ComboItem("YT", 0, "Mayotte"))
        Items.Add(New ComboItem("YU", 0, "Yugoslavia"))
        Items.Add(New ComboItem("ZA", 0, "South Africa"))
        Items.Add(New ComboItem("ZM", 0, "Zambia"))
        Items.Add(New ComboItem("ZR", 0, "Zaire"))
        ' After this line the control holds the blank entry plus one entry per code added above.
        ' Nothing is selected until Value or SelectedIndex is set, so SelectedItem is still
        ' Nothing at this point.
        Items.Add(New ComboItem("ZW", 0, "Zimbabwe"))
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' The code string behind the current selection. Reads and writes go through item Values rather
    ''' than indexes, so callers never depend on list positions.
    ''' </summary>
    Public Property Value() As String
        Get
            ' SelectedItem is Nothing only while no selection has been made, for example straight
            ' after construction. Once the setter has run, at least the blank entry is selected,
            ' so this default branch is no longer reached.
            If SelectedItem Is Nothing Then
                Try
                    ' Supplies a default code when the user has not picked anything. If reading
                    ' pobjUser.DefaultCountry throws, the empty Catch swallows the exception and
                    ' execution reaches End Get, so the getter returns Nothing.
                    Return pobjUser.DefaultCountry
                Catch
                End Try
            Else
                ' CType raises InvalidCastException if a non-ComboItem ever becomes the selected
                ' item. When the blank fallback entry is selected, this returns that entry's
                ' Value.
                Return CType(SelectedItem, ComboItem).Value
            End If
        End Get
        Set(ByVal value As String)
            ' Typed as ComboItem, so the For Each loop casts each element of Items as it goes. A
            ' foreign object in the list would throw here rather than be skipped.
            Dim objItem As ComboItem
            ' Records whether the loop found a match, so the fallback below runs only on a miss.
            Dim mbooFound As Boolean = False

            ' Linear scan in list order. With a few hundred entries the cost per assignment is
            ' small, but it grows with the list.
            For Each objItem In Items
                ' Under Option Compare Text this comparison ignores case. If an item's Value is
                ' "US", setting Value to "us" still selects it. With Nothing as the argument, VB
                ' compares it as an empty string.
                If objItem.Value = value Then
                    ' Assigning SelectedItem updates SelectedIndex and raises the usual
                    ' selection-changed events, so handlers fire for programmatic sets as well.
                    SelectedItem = objItem
                    mbooFound = True
                    ' Stops at the first match, so if two items ever shared a code, only the
                    ' earlier one could be selected through Value.
                    Exit For
                End If
            Next

            ' An unknown code selects index 0, the blank entry, instead of leaving the previous
            ' selection in place. If Items were ever empty, setting index 0 would throw
            ' ArgumentOutOfRangeException.
            If Not mbooFound Then SelectedIndex = 0

        End Set
    End Property

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Re-reads one item's display text. The override only delegates, so behavior is exactly the
    ''' base ComboBox's, and extra per-item refresh logic would go here.
    ''' </summary>
    Protected Overrides Sub RefreshItem(ByVal index As Integer)
        ' Call base class
        MyBase.RefreshItem(index)
    End Sub

    ''' <summary>
    ''' Replaces the whole item collection, as happens when a data source is assigned. Because it
    ''' only delegates, a caller binding new data would drop the constructor's list, including the
    ''' blank entry at index 0 that the Value setter relies on.
    ''' </summary>
    Protected Overrides Sub SetItemsCore(ByVal items As System.Collections.IList)
        ' Call base class
        MyBase.SetItemsCore(items)
    End Sub

#End Region

End Class
