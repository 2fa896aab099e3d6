''' <summary>
''' Supplies the fixed choices for two pickers: whole-hour offsets from GMT, and countries with
''' their calling codes. It also fills a shared table of the national number length expected for
''' each calling code.
''' </summary>
Public Class GmtCoutry

    ''' <summary>
    ''' Shared, so every caller sees one list. Each call to loadcountries clears it and fills it
    ''' again, so list index i lines up with row i of the table that call returns.
    ''' </summary>
    Public Shared listOfCountryPrefix As New List(Of DataTools.CountriesInfo)

    ''' <summary>
    ''' Builds 25 rows, one per whole hour from -12 through +12, in ascending order. Row index
    ''' equals offset plus 12; for example, row 0 is -12, row 12 is 0 and row 24 is +12. That holds
    ''' only while no row is inserted, removed or reordered.
    ''' </summary>
    Public Shared Function loadcmb() As DataTable


        ' A new table on every call, so callers can change it without affecting later calls.
        Dim dt As New DataTable

        ' Added without a type, so both columns hold String. Callers must parse Value, for example
        ' "-5", to get a number.
        dt.Columns.Add("Text")
        ' Index 0 and index 1, used for every row below, mean Text and Value because that is the
        ' order these two Add calls run in. Callers that read columns by name depend on these
        ' exact names, so renaming either one breaks them.
        dt.Columns.Add("Value")

        ' Unlike loadcountries, this method writes no shared state. Its only output is the
        ' returned table, so calling it again and again has no side effect beyond building a new
        ' table each time.
        Dim dr As DataRow

        ' Each row needs its own NewRow. Reusing one row object for a second Rows.Add would fail,
        ' because that row already belongs to the table.
        dr = dt.NewRow
        ' The label is display text only. The Value column, not this text, carries the offset, so
        ' spacing differences like "(+ 1.00)" or "(8.00)" do not affect the value.
        dr.Item(0) = "GMT (-12.00)-Kwajalein"
        ' Whole hours only. An offset such as +5:30 has no row, and any code reading Value as an
        ' integer depends on this.
        dr.Item(1) = "-12"
        ' Rows.Add appends, so row order is call order. This first row lands at index 0, which
        ' fits the rule index = offset + 12, since -12 + 12 = 0.
        dt.Rows.Add(dr)

        dr = dt.NewRow

        dr.Item(0) = "GMT (-11.00)-Midway Island, Samoa"
        ' Negative offsets keep their minus sign in Value, so Integer.Parse("-11") gives -11. This
        ' row is index 1, from -11 + 12.
        dr.Item(1) = "-11"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-10.00)-Hawaii, Tahiti"
        dr.Item(1) = "-10"
        ' Index 2, because -10 + 12 = 2. Inserting an extra row anywhere above would shift this
        ' one to 3 and break any caller that turns an offset into a position by adding 12.
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-9.00)-USA Alaska"
        dr.Item(1) = "-9"
        ' Going the other way, a position converts back by subtracting 12: row 3 gives 3 - 12 =
        ' -9, which matches this Value.
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-8.00)-Canada Yukon & Pacific"
        dr.Item(1) = "-8"
        ' Each Value appears once in this table, running from -12 to 12 with no gaps, so a search
        ' by Value finds exactly one row. Here "-8" is found at index 4.
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-7.00)-Canada Mountain, USA Arizona"
        dr.Item(1) = "-7"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-6.00)-Canada Central, Mexico,USA "
        ' The label ends with a trailing space. It has no effect on lookups by Value, but a caller
        ' comparing Text against a typed string would need to trim it first.
        dr.Item(1) = "-6"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-5.00)Bahamas, Haiti"
        ' Worked lookup: an offset of -5 selects index 7 (-5 + 12), and a search for Value = "-5"
        ' reaches the same row.
        dr.Item(1) = "-5"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-4.00)-Argentina western, Bolivia"
        dr.Item(1) = "-4"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-3.00)-Argentina, Brazil East"
        ' Index 9. Rows from -12 to -1 fill indexes 0 through 11, twelve rows below the zero row.
        dr.Item(1) = "-3"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-2.00)-Antarctica"
        dr.Item(1) = "-2"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (-1.00)-Azores, Cape Verde"
        ' Index 11, the last negative row. The next row, index 12, holds zero.
        dr.Item(1) = "-1"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        ' The zero row sits at index 12, the middle of the 25 rows, with 12 rows on each side.
        dr.Item(0) = "GMT (+0.00)-England, Liberia"
        ' Zero is written without a sign, unlike the other rows. Parsing it as a number gives 0
        ' either way.
        dr.Item(1) = "0"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+ 1.00)- Algeria"
        ' Positive offsets carry no plus sign in Value, so a string match must look for "1", not
        ' "+1". Only the label shows a sign.
        dr.Item(1) = "1"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+2.00)-Lebanon"
        ' The +2 and +3 labels both name Lebanon, but their Values differ, so a choice made by
        ' Value still picks exactly one of them.
        dr.Item(1) = "2"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+3.00)-Lebanon(Summer),Iraq"
        dr.Item(1) = "3"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+4.00)-Armenia"
        dr.Item(1) = "4"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+5.00)-Russian Federation zone four"
        ' Index 17, because 5 + 12 = 17.
        dr.Item(1) = "5"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+6.00)-Bangladesh"
        dr.Item(1) = "6"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+7.00)- Russian Federation zone six"
        dr.Item(1) = "7"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (8.00)-Australia Western"
        ' Index 20, from 8 + 12. The Value is the plain "8", the same form as every other positive
        ' row.
        dr.Item(1) = "8"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+9.00)-Japan, Korea"
        dr.Item(1) = "9"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+10.00)-Australia"
        dr.Item(1) = "10"
        ' Index 22. The +10, +11 and +12 rows are the last three, at 22, 23 and 24.
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+11.00)-Russian Federation zone ten"
        dr.Item(1) = "11"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item(0) = "GMT (+12.00)-Fiji, New Zealand"
        ' Final row, index 24. An offset above 12 or below -12 matches no Value, and the index
        ' rule would give a position outside 0 to 24, so callers must keep offsets within that
        ' range.
        dr.Item(1) = "12"
        dt.Rows.Add(dr)

        ' Returned with no primary key. Rows are reached by position or by matching Value.
        Return dt

    End Function

    ' and phone number length

    Public Shared Function loadcountries() As DataTable
        ' This first instance is never added to the list. Each country below creates its own
        ' instance before filling it in.
        Dim cntinf As New DataTools.CountriesInfo
        ' Runs before any country is added. Without it, each later call would append another 80
        ' entries, so listOfCountryPrefix.Count would grow past dt.Rows.Count. While this method
        ' is running, the list holds only the countries added so far, so a reader that looks at it
        ' mid-call sees a partial list.
        listOfCountryPrefix.Clear()
        ' Same two untyped String columns as the time-zone table. Text holds the country name and
        ' Value holds the calling code without a leading plus or zeros.
        Dim dt As New DataTable

        ' As in loadcmb, Item(0) below is the country name and Item(1) the calling code because of
        ' the order of these two Add calls.
        dt.Columns.Add("Text")
        dt.Columns.Add("Value")

        ' dr is pointed at a new row for each country. The table keeps every row already added, so
        ' reusing the variable does not disturb earlier rows.
        Dim dr As DataRow

        ' Each country adds one table row and then one list entry, in the same order, so table
        ' row i and listOfCountryPrefix(i) describe the same country. Keep the two
        ' steps together when adding or removing a country, or the positions drift apart.
        dr = dt.NewRow
        ' Countries are added in alphabetical order of name, read without regard to case or
        ' accents. So ALGERIA is row 0 and YEMEN row 79, and an index found in either the table or
        ' the list names the same country in the other.
        dr.Item(0) = "ALGERIA"
        ' Nothing here checks that this Value and the countryCallingCode set a few lines below
        ' carry the same digits. Every block writes them as a pair, and code that matches a row to
        ' its list entry by code relies on that.
        dr.Item(1) = "213"
        ' The row is added before the list entry, the order every block keeps, so both collections
        ' grow by one per country.
        dt.Rows.Add(dr)
        ' A fresh instance per country is needed because the list stores the reference. Reusing
        ' one instance would make every entry show the last code and length written.
        cntinf = New DataTools.CountriesInfo
        ' Stored as text, matching the Value column of the table row above, so the two compare
        ' equal as strings.
        cntinf.countryCallingCode = "213"
        ' The national number length counts only the digits after the calling code. For example,
        ' code 213 with length 9 means a full number of 3 + 9 = 12 digits. Lengths here run from 6
        ' to 12 and are stored as text, so they must be parsed before comparing with a digit
        ' count.
        cntinf.countryNumberLength = "9"
        ' After this Add, listOfCountryPrefix.Count and dt.Rows.Count are both 1. Each block
        ' raises both by one, ending at 80.
        listOfCountryPrefix.Add(cntinf)
        ' Clearing the local does not remove the entry, because the list keeps its own reference.
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "ANGOLA"
        ' Calling codes here run from one digit ("1") to three ("244", "852"). A caller separating
        ' the code from a full number must therefore take its width from the chosen row rather
        ' than assume a fixed width.
        dr.Item(1) = "244"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "244"
        ' Under code 244 a full number has 3 + 9 = 12 digits, the same total as ALGERIA above.
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "ARMENIA"
        dr.Item(1) = "374"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "374"
        ' With code 374 and length 8, a full number is 3 + 8 = 11 digits. AUSTRALIA, 61 with 9,
        ' also totals 11, so a total digit count alone does not identify a country.
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "AUSTRALIA"
        ' First of two rows with code 61. A first-match search of listOfCountryPrefix by code
        ' returns this entry at index 3, ahead of COCOS (KEELING) ISLANDS at index 15.
        dr.Item(1) = "61"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "61"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "BAHRAIN"
        dr.Item(1) = "973"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "973"
        ' Length 8 is the second most common in the list, on 21 of the 80 entries. Length 9 is the
        ' most common, on 31.
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "BELARUS"
        dr.Item(1) = "375"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "375"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "BELGIUM"
        dr.Item(1) = "32"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "32"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "BENIN"
        dr.Item(1) = "229"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "229"
        ' Code 229 with length 8 means a full number of 3 + 8 = 11 digits.
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "BRAZIL"
        dr.Item(1) = "55"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "55"
        ' Length 10 is counted without the calling code. With code 55, a full number is 2 + 10 =
        ' 12 digits.
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "BULGARIA"
        dr.Item(1) = "359"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "359"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "BURKINA FASO"
        dr.Item(1) = "226"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "226"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "CAMEROON"
        dr.Item(1) = "237"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "237"
        ' One of three entries with length 11, along with CHINA and GERMANY. With code 237 a full
        ' number is 3 + 11 = 14 digits, the same total as SOUTH AFRICA's 2 + 12 and the largest in
        ' the list.
        cntinf.countryNumberLength = "11"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "CANADA"
        ' Calling code 1 is shared by CANADA, Caribbean and UNITED STATES. All three give length
        ' 10, so a lookup by code returns the same length whichever of them matches first. The
        ' Value column is not unique, so a row cannot be identified by its Value alone.
        dr.Item(1) = "1"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        ' CANADA at index 12, Caribbean at 13 and UNITED STATES at 76 all store code "1". A
        ' first-match search by code lands on index 12.
        cntinf.countryCallingCode = "1"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        ' Written in mixed case, unlike the other names. Any comparison on the Text column that is
        ' case-sensitive must allow for this.
        dr.Item(0) = "Caribbean"
        dr.Item(1) = "1"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        ' This entry at index 13 holds the same code and the same length as CANADA's at index 12.
        ' Only its position tells the two apart.
        cntinf.countryCallingCode = "1"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "CHINA"
        dr.Item(1) = "86"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "86"
        ' Code 86 is two digits, so a full number here is 2 + 11 = 13 digits.
        cntinf.countryNumberLength = "11"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "COCOS (KEELING) ISLANDS"
        ' Code 61 also appears for AUSTRALIA with the same length, 9. A lookup by code gives 9
        ' either way.
        dr.Item(1) = "61"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "61"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "CONGO"
        dr.Item(1) = "242"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "242"
        ' Length 7 is shared by four entries: CONGO, GAMBIA, LIBERIA and MALI. With code 242 a
        ' full number is 3 + 7 = 10 digits.
        cntinf.countryNumberLength = "7"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "CONGO, THE DEMOCRATIC REPUBLIC OF THE"
        ' This code differs from CONGO's by one digit, 243 against 242, and the lengths differ
        ' too, 9 against 7. Picking the wrong one of the two changes the expected digit count by
        ' two.
        dr.Item(1) = "243"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "243"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        ' The name keeps a circumflex. A lookup typed as "COTE D'IVOIRE" does not equal this
        ' string under ordinal or default culture comparison, even when case is ignored.
        dr.Item(0) = "CÔTE D'IVOIRE"
        dr.Item(1) = "225"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "225"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "CYPRUS"
        dr.Item(1) = "357"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "357"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "DENMARK"
        dr.Item(1) = "45"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "45"
        ' The two-digit code 45 with length 8 gives a full number of 2 + 8 = 10 digits.
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "ECUADOR"
        dr.Item(1) = "593"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "593"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "EGYPT"
        dr.Item(1) = "20"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "20"
        ' Code 20 with length 10 gives 2 + 10 = 12 digits in all.
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "EQUATORIAL GUINEA"
        ' Under code 240 a full number has 3 + 6 = 9 digits, the smallest total of any entry in
        ' the list.
        dr.Item(1) = "240"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "240"
        ' Length 6 is the shortest in the table. A check that only compares against this value
        ' accepts a 6-digit number for code 240.
        cntinf.countryNumberLength = "6"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "ESTONIA"
        dr.Item(1) = "372"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "372"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "FRANCE"
        dr.Item(1) = "33"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "33"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "GABON"
        dr.Item(1) = "241"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "241"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "GAMBIA"
        dr.Item(1) = "220"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "220"
        cntinf.countryNumberLength = "7"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "GERMANY"
        dr.Item(1) = "49"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "49"
        ' With code 49, a full number is 2 + 11 = 13 digits.
        cntinf.countryNumberLength = "11"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "GHANA"
        dr.Item(1) = "233"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "233"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "GREECE"
        dr.Item(1) = "30"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "30"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "HOLY SEE (VATICAN CITY STATE)"
        ' Code 39 also appears for ITALY, with the same length.
        dr.Item(1) = "39"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        ' This is the first of the two code 39 entries, at index 31. ITALY's entry is at index 37,
        ' so a first-match search by code returns this one.
        cntinf.countryCallingCode = "39"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "HONG KONG"
        dr.Item(1) = "852"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "852"
        ' A three-digit code with an eight-digit national number, 3 + 8 = 11 digits in all.
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "INDIA"
        dr.Item(1) = "91"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "91"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "IRAN, ISLAMIC REPUBLIC OF"
        dr.Item(1) = "98"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "98"
        ' Code 98 with length 10 gives a full number of 2 + 10 = 12 digits.
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "IRAQ"
        dr.Item(1) = "964"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "964"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "ISRAEL"
        dr.Item(1) = "972"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "972"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "ITALY"
        dr.Item(1) = "39"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "39"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "JERSEY"
        ' Code 44 appears twice, here and for UNITED KINGDOM, both with length 10. A lookup by code
        ' cannot tell the two rows apart.
        dr.Item(1) = "44"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        ' JERSEY sits at index 38 and UNITED KINGDOM at index 75. A first-match search by code
        ' "44" returns index 38.
        cntinf.countryCallingCode = "44"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "JORDAN"
        dr.Item(1) = "962"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "962"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "KUWAIT"
        dr.Item(1) = "965"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "965"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "LATVIA"
        dr.Item(1) = "371"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "371"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "LEBANON"
        dr.Item(1) = "961"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "961"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "LIBERIA"
        dr.Item(1) = "231"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "231"
        cntinf.countryNumberLength = "7"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "LIBYAN ARAB JAMAHIRIYA"
        dr.Item(1) = "218"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "218"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "LUXEMBOURG"
        dr.Item(1) = "352"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "352"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        ' Several names, such as this one, the second CONGO row, IRAN and the PALESTINIAN row,
        ' contain commas. A caller that splits Text on commas would cut them into pieces.
        dr.Item(0) = "MACEDONIA, THE FORMER YUGOSLAV REPUBLIC OF"
        dr.Item(1) = "389"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "389"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing


        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "MALAYSIA"
        dr.Item(1) = "60"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "60"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "MALI"
        dr.Item(1) = "223"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "223"
        ' Last of the four length-7 entries. With code 223, a full number is 3 + 7 = 10 digits.
        cntinf.countryNumberLength = "7"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "MEXICO"
        dr.Item(1) = "52"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "52"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "MONACO"
        dr.Item(1) = "377"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "377"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "MOROCCO"
        dr.Item(1) = "212"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "212"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "NETHERLANDS"
        dr.Item(1) = "31"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "31"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "NIGER"
        ' NIGER at index 53 and NIGERIA at index 54 share their first five letters. A Text match
        ' that tests only a prefix such as "NIGER" would hit both, so match the whole name.
        dr.Item(1) = "227"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "227"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "NIGERIA"
        dr.Item(1) = "234"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "234"
        ' NIGERIA's length, 10, differs from NIGER's 8, so mixing up the two rows changes the
        ' expected digit count by two.
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "OMAN"
        dr.Item(1) = "968"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "968"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "PAKISTAN"
        dr.Item(1) = "92"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "92"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "PALESTINIAN TERRITORY, OCCUPIED"
        dr.Item(1) = "970"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "970"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "PHILIPPINES"
        dr.Item(1) = "63"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "63"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "POLAND"
        dr.Item(1) = "48"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "48"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "QATAR"
        dr.Item(1) = "974"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "974"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "ROMANIA"
        dr.Item(1) = "40"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "40"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SAUDI ARABIA"
        dr.Item(1) = "966"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "966"
        ' Code 966 with length 9 gives a full number of 3 + 9 = 12 digits.
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SIERRA LEONE"
        dr.Item(1) = "232"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "232"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SINGAPORE"
        dr.Item(1) = "65"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "65"
        cntinf.countryNumberLength = "8"
        ' Code 65 with length 8 gives 2 + 8 = 10 digits, the same total as DENMARK.
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SOUTH AFRICA"
        dr.Item(1) = "27"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "27"
        ' Length 12 is the longest in the table. With code 27, a full number is 2 + 12 = 14
        ' digits.
        cntinf.countryNumberLength = "12"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SPAIN"
        dr.Item(1) = "34"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "34"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SUDAN"
        dr.Item(1) = "249"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "249"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SWEDEN"
        dr.Item(1) = "46"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "46"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SWITZERLAND"
        dr.Item(1) = "41"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "41"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "SYRIA"
        dr.Item(1) = "963"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "963"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing
        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "TUNISIA"
        dr.Item(1) = "216"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "216"
        cntinf.countryNumberLength = "8"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "TURKEY"
        dr.Item(1) = "90"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "90"
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "UKRAINE"
        dr.Item(1) = "380"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "380"
        ' Code 380 with length 9 gives a full number of 3 + 9 = 12 digits.
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "UNITED ARAB EMIRATES"
        dr.Item(1) = "971"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "971"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "UNITED KINGDOM"
        dr.Item(1) = "44"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "44"
        ' Second code 44 entry, at index 75. Its content is identical to JERSEY's entry at index
        ' 38.
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "UNITED STATES"
        dr.Item(1) = "1"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "1"
        ' Third entry with code "1", at index 76. A first-match search by code never returns it,
        ' because index 12 matches earlier.
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow
        dr.Item(0) = "VENEZUELA"
        dr.Item(1) = "58"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "58"
        ' Code 58 with length 10 gives 2 + 10 = 12 digits in all.
        cntinf.countryNumberLength = "10"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "VIET NAM"
        dr.Item(1) = "84"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "84"
        cntinf.countryNumberLength = "9"
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        dr = dt.NewRow

        dr.Item(0) = "YEMEN"
        dr.Item(1) = "967"
        dt.Rows.Add(dr)
        cntinf = New DataTools.CountriesInfo
        cntinf.countryCallingCode = "967"
        cntinf.countryNumberLength = "9"
        ' Last list entry, at index 79. At this point dt.Rows.Count and listOfCountryPrefix.Count
        ' are both 80. The codes that occur more than once are 1 (three times) and 39, 44 and 61
        ' (twice each). Every call writes the same entries in the same order, so a table from an
        ' earlier call still lines up with the list after a later call.
        listOfCountryPrefix.Add(cntinf)
        cntinf = Nothing

        cntinf = New DataTools.CountriesInfo
        ' Only the table is returned. The lengths are reachable only through the shared
        ' listOfCountryPrefix.
        Return dt


    End Function


End Class
