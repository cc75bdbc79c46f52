''' <summary>
''' Lists countries with their international dialing codes in a shared public array, one "Name,Code"
''' string per entry. No country name contains a comma, so splitting an entry on its comma always
''' gives exactly two parts: the name and the digits of the code. The list is not sorted: India and
''' Nigeria come first and the rest follow in a loose alphabetical order. Names are not unique
''' either, so Greece, Hungary and Guinea Bissau each appear twice. Many entries share the same
''' code, such as 1 for the United States, Canada and several Caribbean islands, or 44 for the
''' United Kingdom, Jersey and the Isle of Man, so looking up a country by its code can match more
''' than one name. The array is a mutable shared field, so any change to it is seen by every caller
''' in the process.
''' </summary>
Public Class ClsCountryCode
    Public Shared prefixCuyCode() As String = {"India,91", "Nigeria,234", "Abkhazia,7", "Afghanistan,93", "Albania,355", _
    "Algeria,213", "American Samoa,1", "Andorra,376", "Angola,244", "Anguilla,1", _
    "Antigua and Barbuda,1", "Argentina,54", "Aruba,297", "Australia,61", "Austria,43", _
    "Azerbaijan,994", "Bahamas,1", "Bahrain,973", "Bangladesh,880", "Belarus,375", _
    "Belgium,32", "Belize,501", "Benin,229", "Bhutan,975", "Bolivia,591", "Bosnia and Herzegovina,387", _
    "Botswana,267", "Bulgaria,359", "Burkina Faso,226", "Burundi,257", "Cambodia,855", _
    "Cameroon,237", "Cape Verde,238", "Cayman Islands,1", "Central African Republic,236", _
    "Chile,56", "China,86", "Comoros,269", "Congo (Democratic),243", _
    "Congo (Republic),242", "Cook Islands,682", "Costa Rica,506", "Cote Ivoire,225", _
    "Croatia,385", "Cuba,53", "Cyprus,357", "Czech Republic,420", "Denmark,45", _
    "Djibouti,253", "Dominica,1", "Dominican Republic,1", "Ecuador,593", "Egypt,20", _
    "El Salvador,503", "Equatorial Guinea,240", "Eritrea,291", "Estonia,372", "Ethiopia,251", _
    "France,33", "Gabon,241", "Gambia,220", "Greece,30", "Guinea Bissau,245", _
    "Hungary,36", "Canada,1", "Armenia,374", "Chad,235", "U.S.A,1", _
    "Brazil,55", "Colombia,57", "Faroe Islands,298", "Fiji,679", "Finland,358", _
    "French Guiana,594", "Georgia,995", "Germany,49", "Ghana,233", "Gibraltar,350", _
    "Greece,30", "Greenland,299", "Grenada,1", "Guadeloupe,590", "Guam,1", _
    "Guatemala,502", "Guernsey Channel Islands,44", "Guinea Bissau,245", "Guyana,592", "Haiti,509", _
    "Hondura,504", "Hong Kong,852", "Hungary,36", "Iceland,354", "Indonesia,62", _
    "Iran,98", "Iraq,964", "Ireland,353", "Isle of Man,44", "Israel,972", _
    "Italy,39", "Jamaica,1", "Japan,81", "Jersey,44", "Jordan,962", _
    "Kazakhstan,7", "Kenya,254", "Korea South,82", "Kuwait,965", "Kyrgyzstan,996", _
    "Laos,856", "Latvia,371", "Lebanon,961", "Lesotho,266", "Liberia,231", _
    "Libya,218", "Liechtenstein,423", "Lithuania,370", "Luxembourg,352", "Macao,853", _
    "Macedonia,389", "Madagascar,261", "Malawi,265", "Malaysia,60", "Maldives,960", _
    "Mali,223", "Malta,356", "Mauritania,222", "Mauritius,230", "Mayotte,262", _
    "Mexico,52", "Micronesia,691", "Moldova,373", "Monaco,377", "Mongolia,976", _
    "Montenegro,382", "Morocco,212", "Mozambique,258", "Namibia,264", "Nepal,977", _
    "Netherlands,31", "Netherlands Antilles,599", "New Caledonia,687", "New Zealand,64", "Nicaragua,505", _
    "Niger,227", "Norway,47", "Oman,968", "Pakistan,92", "Palau,680", _
    "Palestine,970", "Panama,507", "Papua New Guinea,675", "Paraguay,595", "Peru,51", _
    "Philippines,63", "Poland,48", "Portugal,351", "Puerto Rico,1", "Qatar,974", _
    "Romania,40", "Russia,7", "Rwanda,250", "St. Kitts & Nevis,1", "Saint Lucia,1", _
    "St. Pierre & Miquelon,508", "St. Vincent & the Grenadines,1", "Samoa,685", "San Marino,378", "Saudi Arabia,966", _
    "Senegal,221", "Serbia,381", "Seychelles,248", "Sierra Leone,232", "Singapore,65", _
    "Slovakia,421", "Slovenia,386", "Solomon Islands,677", "Somalia,252", "South Africa,27", _
    "Spain,34", "Sri Lanka,94", "Sudan,249", "Suriname,597", "Swaziland,268", _
    "Sweden,46", "Switzerland,41", "Syria,963", "Taiwan,886", "Tajikistan,992", _
    "Tanzania,255", "Thailand,66", "Togo,228", "Tonga,676", "Trinidad & Tobago,1", _
    "Tunisia,216", "Turkey,90", "Turkmenistan,993", "Turks and Caicos,1", "Uganda,256", _
    "Ukraine,380", "United Arab Emirates,971", "United Kingdom,44", "United States,1", "Uruguay,598", _
    "Uzbekistan,998", "Vanuatu,678", "Venezuela,58", "Vietnam,84", "Virgin Islands British,1", _
    "Virgin Islands U.S.,1", "Yemen,967", "Zambia,260", "Zimbabwe,263", "Myanmar,95"}

End Class
