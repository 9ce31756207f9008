''' <summary>
''' VB lets code in this namespace use CountryDetails and CountryList without the module name,
''' because types declared in a module are reachable without naming the module.
''' </summary>
Module AppCountryDetails
    ''' <summary>
    ''' Holds a fixed table of per-country settings, built in the constructor and never changed
    ''' afterwards by this class. Each New CountryDetails builds the whole table again, so code that
    ''' needs it often can keep one instance. Every name in the list is also a key in the table,
    ''' because the constructor adds each entry to both.
    ''' </summary>
    Public Class CountryDetails
        ''' <summary>
        ''' Country names in the order the blocks in the constructor add them. Nothing here sorts
        ''' the list, so a block's position is the name's position for every caller. Moving a block
        ''' moves the name.
        ''' </summary>
        Private arrCountryList As New ArrayList
        ''' <summary>
        ''' Keyed by the exact countryName text. Hashtable compares String keys with String.Equals,
        ''' so the match is case- and accent-sensitive: "india" or "Cote d'Ivoire" finds nothing.
        ''' Each value is a boxed copy of the CountryList as it was when added.
        ''' </summary>
        Private countryHashMap As New Hashtable(New Dictionary(Of String, CountryList))
        ''' <summary>
        ''' Each entry is built the same way: set all ten fields of one working structure, add it to
        ''' the table under its name, then add the name to the list. Every block must set all ten
        ''' fields. The structure is reused, so a field a block leaves out keeps the previous
        ''' country's value, and that value is then stored under the new name. A name that is
        ''' already present makes Hashtable.Add throw ArgumentException, and that makes New
        ''' CountryDetails throw.
        ''' </summary>
        Public Sub New()
            ' One working value is reused for every entry. CountryList is a structure, so each Add
            ' stores a boxed copy of its fields at that moment. Assigning the next country's
            ' fields afterwards leaves the stored entries as they were. Dim without New still
            ' gives a usable structure, with every field Nothing until it is set.
            Dim newCountryRow As CountryList
            ' Abkhazia is added first, so it is item 0 of the list that getCountryList returns.
            ' Code that stores a list index instead of a name would point at a different country
            ' once any block is inserted above this one.
            newCountryRow.countryName = "Abkhazia"
            ' The symbol field is not always a sign. Where no separate sign is stored it repeats
            ' the three-letter code, as here, so display code cannot tell a sign from a code by
            ' the field alone.
            newCountryRow.currencySymbol = "RUB"
            ' Abkhazia, Russia and South Ossetia all store RUB as both symbol and code, with Kopek
            ' as the sub-unit. A search of the table by currency code therefore returns several
            ' names, and the code alone never picks out this entry.
            newCountryRow.currencyCode = "RUB"
            ' Nothing here links subUnit to decimalPlace. The count of digits after the point
            ' comes from decimalPlace alone, so Kopek with "2" means an amount such as 10.25 keeps
            ' two digits.
            newCountryRow.subUnit = "Kopek"
            ' decimalPlace is text holding a single digit. Across the table it is "0", "1", "2" or
            ' "3", and "2" is by far the most common. It has to be converted to a number before it
            ' is used as a count of places.
            newCountryRow.decimalPlace = "2"
            ' An empty string means no value is set for this country. Blank fields hold "" and
            ' never Nothing, so a caller can tell a real entry with a blank field from the
            ' all-Nothing result of a failed lookup.
            newCountryRow.currencyFormat = ""
            ' financialYear is blank for this entry. In VB, CInt("") throws InvalidCastException
            ' while Val("") returns 0, so code that turns the field into a month number must test
            ' for "" first or treat a result of 0 as no month set.
            newCountryRow.financialYear = ""
            ' An empty taxAcc1 means no tax entry at all. Splitting "" on "@" returns a single
            ' empty part, so a parser that reads the second part must check the part count first.
            newCountryRow.taxAcc1 = ""
            ' No entry in this table fills taxAcc2 while leaving taxAcc1 empty. Code that finds
            ' taxAcc1 empty can treat the entry as having no tax settings without reading taxAcc2.
            newCountryRow.taxAcc2 = ""
            ' Day-first with slashes; most entries use this pattern. A few use MM/dd/yyyy, which
            ' has the same slashes with month and day swapped, so the entry's own pattern must be
            ' used when reading text back.
            newCountryRow.dateFormat = "dd/MM/yyyy"
            ' The table is filled before the list. A duplicate name throws here, before the name
            ' could be listed a second time.
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            ' The list holds only the name. Details are found later by looking that same string up
            ' in the table, so both Adds must use countryName unchanged.
            arrCountryList.Add(newCountryRow.countryName)


            ' Like several entries here, the symbol is the code repeated.
            newCountryRow.countryName = "Afghanistan"
            newCountryRow.currencySymbol = "AFN"
            newCountryRow.currencyCode = "AFN"
            ' The sub-unit name is shown text only. Nothing in this class uses it to scale or
            ' split amounts; decimalPlace alone carries the digit count.
            newCountryRow.subUnit = "Pul"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            ' Hashtable.Add runs before ArrayList.Add. If this name were already a key, the
            ' exception would leave the list one name short of the table, and the New call would
            ' never return an instance to the caller.
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' The name contains spaces and the word "and". The key is the whole string, so a
            ' lookup with "Akrotiri" alone returns the all-Nothing structure.
            newCountryRow.countryName = "Akrotiri and Dhekelia"
            ' Many entries share EUR and €. The currency code identifies a currency, not a
            ' country, so it can't be used to find the country back.
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            ' "2" is the most common value in the table. A caller that parses it gets 2, which
            ' fits a format string built as "N" & decimalPlace: 1234.5 then prints as 1,234.50
            ' under the invariant culture.
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Albania"
            ' Albania, Honduras, Lesotho, Moldova and Swaziland all store the one-letter symbol
            ' "L". Each has a different currencyCode, so code that must tell them apart reads the
            ' code.
            newCountryRow.currencySymbol = "L"
            ' ALL is a three-letter code, and this entry's symbol differs from it, unlike the many
            ' entries where both fields hold the same letters.
            newCountryRow.currencyCode = "ALL"
            newCountryRow.subUnit = "Qindarkë"
            newCountryRow.decimalPlace = "2"
            ' currencyFormat is the sample number 123456789.89 written in the country's style.
            ' Here a space groups thousands and a comma marks the decimals. Empty means no style
            ' is set for the entry.
            newCountryRow.currencyFormat = "123 456 789,89"
            ' This entry sets a number style and a tax entry but leaves financialYear blank.
            ' Settings are independent, so no field can be guessed from another being set.
            newCountryRow.financialYear = ""
            ' Tax entries mostly read name@rate%. VAT@20% is the name VAT with a rate of 20.
            ' taxAcc2 is empty where only one tax entry is given.
            newCountryRow.taxAcc1 = "VAT@20%"
            newCountryRow.taxAcc2 = ""
            ' Day-first with slashes. In a .NET custom date pattern, "/" is the culture's date
            ' separator, not a fixed slash. Formatting with a culture whose separator is "."
            ' writes dots, and passing CultureInfo.InvariantCulture keeps the slash.
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)



            ' Alderney, Guernsey, Isle of Man and Jersey sit at different points in the list
            ' because each block goes where its name falls in the alphabet, not grouped by
            ' currency.
            newCountryRow.countryName = "Alderney"
            newCountryRow.currencySymbol = "£"
            ' The £ sign is stored with many codes in this table, including GGP, GIP, IMP, JEP,
            ' FKP, SHP, SSP and GBP, and with "(none)". The sign alone never tells which currency
            ' is meant.
            newCountryRow.currencyCode = "GGP"
            ' Penny is stored for every £ entry shown, while their codes differ. The sub-unit name
            ' cannot identify the currency either.
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' Algeria comes after Alderney because the list follows block order. Here that order
            ' matches alphabetical order, but only because the blocks were written that way.
            newCountryRow.countryName = "Algeria"
            newCountryRow.currencySymbol = "DZD"
            newCountryRow.currencyCode = "DZD"
            newCountryRow.subUnit = "Santeem"
            ' A two-place entry that has two tax rates. decimalPlace and the taxes are read
            ' separately. Rounding the tax on 100.00 at 7% gives 7.00 and at 17% gives 17.00, both
            ' with two places.
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' Algeria gives two entries, the lower rate (7) in taxAcc1 and the higher (17) in
            ' taxAcc2. That order does not hold across the table: United Kingdom and Russia put
            ' the higher rate first.
            newCountryRow.taxAcc1 = "VAT@7%"
            newCountryRow.taxAcc2 = "VAT@17%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Andorra is one of many EUR entries. The lookup gives back only this entry's own
            ' fields, so another euro entry's style or rate is never used for it.
            newCountryRow.countryName = "Andorra"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' This rate has a fractional part, 4.5. Code that reads the number between @ and %
            ' must accept a decimal point, not just whole numbers.
            newCountryRow.taxAcc1 = "VAT@4.5%"
            ' Parsing "4.5" with Double.Parse under a culture whose decimal separator is a comma
            ' does not give 4.5. CultureInfo.InvariantCulture reads the dot as the decimal point.
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Angola"
            newCountryRow.currencySymbol = "Kz"
            newCountryRow.currencyCode = "AOA"
            ' The sub-unit text carries an accented letter. Hashtable keys are not involved here,
            ' but any ordinal comparison against an unaccented "Centimo" would not match.
            newCountryRow.subUnit = "Cêntimo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Anguilla"
            ' The $ sign is stored for many different currencies here (XCD, ARS, AUD, USD, NZD and
            ' others). Use currencyCode to tell them apart.
            newCountryRow.currencySymbol = "$"
            ' XCD is stored for Anguilla, Antigua and Barbuda, Dominica, Grenada, Montserrat,
            ' Saint Kitts and Nevis, Saint Lucia and Saint Vincent and the Grenadines. Each has
            ' the same symbol, sub-unit and digit count here.
            newCountryRow.currencyCode = "XCD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' Country names may contain "and". A list split on the word " and " would break this
            ' name and several others.
            newCountryRow.countryName = "Antigua and Barbuda"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "XCD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Argentina"
            newCountryRow.currencySymbol = "$"
            ' ARS shares the $ symbol with many codes. For the sample 123456789.89 this entry
            ' writes 123.456.789,89, so a value printed with the symbol alone does not say which
            ' dollar-sign currency is meant.
            newCountryRow.currencyCode = "ARS"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            ' The dot groups thousands and the comma marks decimals, the reverse of
            ' 123,456,789.89. Reading one style with the other's rules changes the value: "1.234"
            ' is one thousand two hundred thirty-four in this style, but just over one in the
            ' other.
            newCountryRow.currencyFormat = "123.456.789,89"
            ' Argentina has a number style but no financial year. The two fields are filled
            ' independently across the table.
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Armenia"
            ' Armenia and the next entry both store AMD with Luma. The two names are separate
            ' keys, so each lookup returns its own copy even though every other field matches.
            newCountryRow.currencySymbol = "AMD"
            newCountryRow.currencyCode = "AMD"
            newCountryRow.subUnit = "Luma"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' This block follows Armenia, so the name appears there in the list, not among the
            ' names starting with R.
            newCountryRow.countryName = "Republic of Artsakh"
            ' Symbol and code hold the same text. Display code that prints both would show AMD
            ' twice.
            newCountryRow.currencySymbol = "AMD"
            newCountryRow.currencyCode = "AMD"
            newCountryRow.subUnit = "Luma"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            ' The table and list both use the full name "Republic of Artsakh". Looking up
            ' "Artsakh" alone finds nothing and returns the all-Nothing structure.
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Aruba"
            ' The ƒ sign is stored for Aruba, Curaçao and Sint Maarten. Aruba's code is AWG, the
            ' other two ANG, so the sign does not separate them.
            newCountryRow.currencySymbol = "ƒ"
            newCountryRow.currencyCode = "AWG"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Ascension Island"
            newCountryRow.currencySymbol = "£"
            ' currencyCode is the literal text "(none)", not an empty string. A check for an empty
            ' or three-letter code does not catch it. Several other entries hold the same text.
            newCountryRow.currencyCode = "(none)"
            ' The sub-unit is set even though currencyCode is "(none)". A blank code does not mean
            ' the other currency fields are blank.
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Australia"
            newCountryRow.currencySymbol = "$"
            ' AUD is also the code for Cocos (Keeling) Islands, Kiribati and Nauru, which store
            ' blank format, financial year and tax fields.
            newCountryRow.currencyCode = "AUD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Australia uses the space-and-comma style for the sample number, so 1 234,50 here
            ' means one thousand two hundred thirty-four and a half.
            newCountryRow.currencyFormat = "123 456 789,89"
            ' financialYear is a month number as text, or empty where not set. Compare it as a
            ' number: as strings "10" sorts before "7".
            newCountryRow.financialYear = "7"
            ' "GST@10%": IndexOf("@") is 3, Substring(4) is "10%", and trimming the "%" leaves
            ' "10". On 200.00 that gives 20.00.
            newCountryRow.taxAcc1 = "GST@10%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Austria and other euro entries share the space-and-comma style, but Ireland and
            ' Malta, also EUR, use comma grouping with a dot. The style belongs to the country
            ' entry, not to the currency.
            newCountryRow.countryName = "Austria"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            ' "1" is the most frequent non-empty financialYear. Austria, Brazil, Canada, China,
            ' Germany and many others carry it. Val("1") and CInt("1") both give 1.
            newCountryRow.financialYear = "1"
            ' Austria has a single VAT entry, and taxAcc2 is empty. Code that loops over the two
            ' tax fields must skip empty ones.
            newCountryRow.taxAcc1 = "VAT@20%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Azerbaijan"
            newCountryRow.currencySymbol = "AZN"
            ' AZN appears as both symbol and code for this entry, so the symbol field holds the
            ' same three letters as the code.
            newCountryRow.currencyCode = "AZN"
            newCountryRow.subUnit = "Q?pik"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Bahamas"
            newCountryRow.currencySymbol = "$"
            ' BSD uses the $ sign and the month-first date pattern. Neither the currency nor the
            ' sign tells which date order applies, so dateFormat must be read on its own.
            newCountryRow.currencyCode = "BSD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Month-first. Text written with this pattern and read as dd/MM/yyyy swaps day and
            ' month whenever both are 12 or under, and fails to parse when the day is over 12.
            newCountryRow.dateFormat = "MM/dd/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Bahrain"
            ' BHD is stored as both symbol and code. Combined with three decimal places, an amount
            ' such as 1.255 prints with all three digits.
            newCountryRow.currencySymbol = "BHD"
            newCountryRow.currencyCode = "BHD"
            newCountryRow.subUnit = "Fils"
            ' Three places, not two. Rounding an amount to two places would turn 1.255 into 1.26
            ' and lose the third digit this entry keeps.
            newCountryRow.decimalPlace = "3"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' A 0% entry is a real rate, not a missing one. An empty taxAcc field means no tax
            ' entry, while VAT@0% means a tax entry whose rate is zero.
            newCountryRow.taxAcc1 = "VAT@5%"
            newCountryRow.taxAcc2 = "VAT@0%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Bangladesh"
            ' BDT is stored as both symbol and code, so the symbol gives no separate sign.
            newCountryRow.currencySymbol = "BDT"
            newCountryRow.currencyCode = "BDT"
            newCountryRow.subUnit = "Poisha"
            newCountryRow.decimalPlace = "2"
            ' Here the last three digits form one group and the rest are grouped in pairs, so
            ' 123456789.89 is written 12,34,56,789.89. A fixed group size of three does not
            ' reproduce it.
            newCountryRow.currencyFormat = "12,34,56,789.89"
            ' Month 7 with the two-digit-then-three grouping style. Both fields are independent
            ' strings, and one says nothing about the other.
            newCountryRow.financialYear = "7"
            newCountryRow.taxAcc1 = "VAT@15%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Barbados"
            newCountryRow.currencySymbol = "$"
            ' BBD is one more $ currency. Looking up "Barbados" returns this block's copy, and
            ' nothing in the class finds it from the code.
            newCountryRow.currencyCode = "BBD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Belarus"
            ' Belarus and Ethiopia both store "Br". The codes BYN and ETB tell them apart.
            newCountryRow.currencySymbol = "Br"
            newCountryRow.currencyCode = "BYN"
            newCountryRow.subUnit = "Kapyeyka"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' "VAT@20%" is the same text as Albania's, Austria's and others'. Equal tax strings in
            ' different entries are separate copies and are not linked.
            newCountryRow.taxAcc1 = "VAT@20%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Belgium"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            ' Belgium lists the lower rate first (12) and the higher second (21), like Algeria and
            ' Bulgaria, unlike Russia and the United Kingdom.
            newCountryRow.taxAcc1 = "VAT@12%"
            ' Parsing this entry gives two rates, 12 and 21. A caller wanting the larger must
            ' compare the numbers, not rely on taxAcc2.
            newCountryRow.taxAcc2 = "VAT@21%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Belize"
            newCountryRow.currencySymbol = "$"
            ' BZD, one more $ code with two places and day-first dates.
            newCountryRow.currencyCode = "BZD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Benin"
            ' "Fr" is stored for the XOF, XAF and XPF entries and also for BIF, KMF, CDF, DJF,
            ' GNF, RWF and CHF. The symbol alone does not name one currency.
            newCountryRow.currencySymbol = "Fr"
            ' XOF is stored for Benin, Burkina Faso, Côte d'Ivoire, Guinea-Bissau, Mali, Niger,
            ' Senegal and Togo. All eight blocks set the same values in every field except
            ' countryName.
            newCountryRow.currencyCode = "XOF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Bermuda"
            newCountryRow.currencySymbol = "$"
            ' BMD, another $ entry with every optional field blank.
            newCountryRow.currencyCode = "BMD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Bhutan"
            ' The symbol "Nu." ends with a dot. Code that splits an amount string on "." to find
            ' the decimals would also split at this symbol if the two were joined without a space.
            newCountryRow.currencySymbol = "Nu."
            newCountryRow.currencyCode = "BTN"
            newCountryRow.subUnit = "Chetrum"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Year first with slashes. Text in this form does not match either day-first or
            ' month-first patterns.
            newCountryRow.dateFormat = "yyyy/MM/dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Bolivia"
            ' "Bs." ends with a dot, while Venezuela stores "Bs" without one. An ordinal
            ' comparison treats these as different symbols.
            newCountryRow.currencySymbol = "Bs."
            newCountryRow.currencyCode = "BOB"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Bonaire"
            newCountryRow.currencySymbol = "$"
            ' Bonaire stores USD with $. Bonaire, British Indian Ocean Territory, East Timor,
            ' Ecuador, El Salvador, Marshall Islands, Saba, Sint Eustatius, Turks and Caicos
            ' Islands and United States share USD here.
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Bosnia and Herzegovina"
            ' "KM" is a two-letter symbol, distinct from the three-letter code BAM.
            newCountryRow.currencySymbol = "KM"
            newCountryRow.currencyCode = "BAM"
            newCountryRow.subUnit = "Fening"
            newCountryRow.decimalPlace = "2"
            ' Dot grouping and comma decimals, the same style as Argentina, Chile, Curaçao,
            ' Indonesia and Turkey.
            newCountryRow.currencyFormat = "123.456.789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = "VAT@17%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Botswana"
            newCountryRow.currencySymbol = "P"
            newCountryRow.currencyCode = "BWP"
            newCountryRow.subUnit = "Thebe"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' Botswana stores a VAT rate but no number style. A caller formatting the taxed amount
            ' must choose a style elsewhere.
            newCountryRow.taxAcc1 = "VAT@12%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Brazil"
            ' "R$" contains a $, so a test for symbol = "$" does not match it, while a
            ' Contains("$") test does. The same holds for "C$", "T$" and "Z$".
            newCountryRow.currencySymbol = "R$"
            newCountryRow.currencyCode = "BRL"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            ' Month 1, and the tax fields are empty. A caller cannot assume an entry with a
            ' financial year also has a tax entry.
            newCountryRow.financialYear = "1"
            ' Brazil has no tax entry, so both tax fields hold "", never Nothing.
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' The name is four words long. Each word is part of the key, so a shortened form finds
            ' nothing.
            newCountryRow.countryName = "British Indian Ocean Territory"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' This entry stores $ with the literal code "(none)". A check for three uppercase
            ' letters rejects it, and a check for "" does not catch it.
            newCountryRow.countryName = "British Virgin Islands"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "(none)"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Brunei"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "BND"
            ' Sen is stored as the sub-unit for Brunei, Cambodia, Indonesia, Japan and Malaysia,
            ' each with its own code.
            newCountryRow.subUnit = "Sen"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Bulgaria"
            ' BGN appears as both symbol and code.
            newCountryRow.currencySymbol = "BGN"
            newCountryRow.currencyCode = "BGN"
            newCountryRow.subUnit = "Stotinka"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            ' Bulgaria lists 7 first and 20 second. Parsed, the two tax rates differ by 13
            ' percentage points.
            newCountryRow.taxAcc1 = "VAT@7%"
            ' With both slots filled, a loop over taxAcc1 and taxAcc2 yields two rates for this
            ' entry.
            newCountryRow.taxAcc2 = "VAT@20%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Burkina Faso is one of the eight XOF entries, whose blocks differ only in
            ' countryName.
            newCountryRow.countryName = "Burkina Faso"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "XOF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Burundi"
            newCountryRow.currencySymbol = "Fr"
            ' BIF with "Fr" and Centime. The same symbol and sub-unit appear with XOF and XAF, so
            ' only the code separates these currencies.
            newCountryRow.currencyCode = "BIF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Cambodia"
            ' KHR appears in both fields, with Sen as the sub-unit.
            newCountryRow.currencySymbol = "KHR"
            newCountryRow.currencyCode = "KHR"
            newCountryRow.subUnit = "Sen"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Cameroon"
            newCountryRow.currencySymbol = "Fr"
            ' XAF is stored for Cameroon, Central African Republic, Chad, Equatorial Guinea and
            ' Gabon.
            newCountryRow.currencyCode = "XAF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Canada"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "CAD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Comma grouping and dot decimals. For this entry "1,234.50" means one thousand two
            ' hundred thirty-four and a half.
            newCountryRow.currencyFormat = "123,456,789.89"
            ' Month 1 with a GST entry. Val("1") gives 1.
            newCountryRow.financialYear = "1"
            ' The tax name before @ varies by entry: VAT, GST and TAX all occur. Code must not
            ' assume one name.
            newCountryRow.taxAcc1 = "GST@5%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Cape Verde"
            ' Cape Verde stores "$" with code CVE and sub-unit Centavo, so the sign matches dollar
            ' entries even though the code differs from all of them.
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "CVE"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Cayman Islands"
            newCountryRow.currencySymbol = "$"
            ' KYD, another $ code with blank optional fields.
            newCountryRow.currencyCode = "KYD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' The Central African Republic block sets the same values as the other XAF entries
            ' apart from its name.
            newCountryRow.countryName = "Central African Republic"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "XAF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' A four-letter name. The lookup is exact, so "Chad " with a trailing space returns
            ' the all-Nothing structure.
            newCountryRow.countryName = "Chad"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "XAF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Chile"
            newCountryRow.currencySymbol = "$"
            ' Chile stores CLP with $ and Centavo, and "2" decimal places.
            newCountryRow.currencyCode = "CLP"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            ' The dot-grouping style. A parser set up for comma grouping would read "1.234" from
            ' this entry as just over one.
            newCountryRow.currencyFormat = "123.456.789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "China"
            ' The ¥ sign is stored for China (CNY) and Japan (JPY). Only the code distinguishes
            ' them.
            newCountryRow.currencySymbol = "¥"
            newCountryRow.currencyCode = "CNY"
            newCountryRow.subUnit = "Fen"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = "1"
            ' A single 0% entry. Parsing gives 0, so any tax computed from it is 0.00 on any
            ' amount.
            newCountryRow.taxAcc1 = "VAT@0%"
            newCountryRow.taxAcc2 = ""
            ' Year first with hyphens. With fixed-width digits, text in this form sorts in date
            ' order as plain strings.
            newCountryRow.dateFormat = "yyyy-MM-dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Parentheses are part of the key. "Cocos Islands" or "Keeling Islands" alone find
            ' nothing.
            newCountryRow.countryName = "Cocos (Keeling) Islands"
            newCountryRow.currencySymbol = "$"
            ' This entry shares AUD with Australia but leaves format, financial year and taxes
            ' blank. Settings are stored per entry and are never filled in from another entry with
            ' the same currency.
            newCountryRow.currencyCode = "AUD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Colombia"
            newCountryRow.currencySymbol = "$"
            ' COP uses $ and Centavo. Format and tax fields are blank.
            newCountryRow.currencyCode = "COP"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Comoros"
            newCountryRow.currencySymbol = "Fr"
            ' KMF is stored with "Fr" and Centime.
            newCountryRow.currencyCode = "KMF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Congo stores CDF. No other entry shares this code here.
            newCountryRow.countryName = "Congo"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "CDF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Cook Islands"
            newCountryRow.currencySymbol = "$"
            ' NZD is stored for Cook Islands, New Zealand, Niue and Pitcairn Islands. Only New
            ' Zealand sets format, financial year and tax.
            newCountryRow.currencyCode = "NZD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Costa Rica"
            ' The ¢ sign is stored for Costa Rica with code CRC.
            newCountryRow.currencySymbol = "¢"
            newCountryRow.currencyCode = "CRC"
            newCountryRow.subUnit = "Céntimo"
            newCountryRow.decimalPlace = "2"
            ' Costa Rica uses the space-and-comma style and month "10".
            newCountryRow.currencyFormat = "123 456 789,89"
            ' A two-character month. Code that reads only the first character of financialYear
            ' gets 1 instead of 10.
            newCountryRow.financialYear = "10"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' The key contains ô and an apostrophe. A lookup must use the same characters, and
            ' text that places the name inside single quotes has to escape the apostrophe.
            newCountryRow.countryName = "Côte d'Ivoire"
            newCountryRow.currencySymbol = "Fr"
            ' Côte d'Ivoire is an XOF entry. Its accented, apostrophe-bearing key must be matched
            ' exactly.
            newCountryRow.currencyCode = "XOF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Croatia"
            ' A two-letter lowercase symbol "kn". Case matters in ordinal comparison, so "KN"
            ' would not match.
            newCountryRow.currencySymbol = "kn"
            newCountryRow.currencyCode = "HRK"
            newCountryRow.subUnit = "Lipa"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Cuba"
            newCountryRow.currencySymbol = "$"
            ' CUC with $, so Cuba is another $ entry told apart only by its code.
            newCountryRow.currencyCode = "CUC"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Curaçao"
            ' ANG with ƒ, shared with Sint Maarten.
            newCountryRow.currencySymbol = "ƒ"
            newCountryRow.currencyCode = "ANG"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Curaçao and Sint Maarten share ANG, but only Curaçao has a number style set. Another
            ' example that format is per entry.
            newCountryRow.currencyFormat = "123.456.789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Cyprus"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Cyprus is a EUR entry with format, financial year and tax all blank. Other EUR
            ' entries fill them.
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Czech Republic"
            ' The symbol is the plain letters "Kc".
            newCountryRow.currencySymbol = "Kc"
            newCountryRow.currencyCode = "CZK"
            ' Halér with an accent. Sub-unit text is shown as stored and not normalised.
            newCountryRow.subUnit = "Halér"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Denmark"
            newCountryRow.currencySymbol = "kr"
            newCountryRow.currencyCode = "DKK"
            ' Denmark and Norway both store Øre. The Ø is a distinct character, so "Ore" would not
            ' compare equal.
            newCountryRow.subUnit = "Øre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Djibouti"
            newCountryRow.currencySymbol = "Fr"
            ' DJF with Fr and Centime.
            newCountryRow.currencyCode = "DJF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Dominica"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "XCD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Dominica and Dominican Republic are separate keys. A lookup of "Dominica" never
            ' returns this entry, since Hashtable matches the whole string, not a prefix.
            newCountryRow.countryName = "Dominican Republic"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "DOP"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "East Timor"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "USD"
            ' "Cent[A]" contains brackets. An ordinal comparison with "Cent" fails, so code
            ' grouping entries by sub-unit name would put this one apart.
            newCountryRow.subUnit = "Cent[A]"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Ecuador"
            newCountryRow.currencySymbol = "$"
            ' Ecuador is a USD entry with day-first dates, unlike the United States entry, which
            ' is month-first.
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Egypt"
            newCountryRow.currencySymbol = "EGP"
            newCountryRow.currencyCode = "EGP"
            ' Egypt stores Piastre. Piastre also appears for Jordan, Lebanon, Palestine, South
            ' Sudan, Sudan and Syria.
            newCountryRow.subUnit = "Piastre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            ' Month 7 as text. Entries with "7" here are Australia, Bangladesh, Egypt, Nepal, New
            ' Zealand and Pakistan.
            newCountryRow.financialYear = "7"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' El Salvador, a USD entry, has blank optional fields.
            newCountryRow.countryName = "El Salvador"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Equatorial Guinea"
            newCountryRow.currencySymbol = "Fr"
            ' Equatorial Guinea is one of the XAF entries.
            newCountryRow.currencyCode = "XAF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Eritrea"
            ' The three-letter symbol "Nfk" is mixed case and differs from the code ERN.
            newCountryRow.currencySymbol = "Nfk"
            newCountryRow.currencyCode = "ERN"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Estonia"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            ' Estonia has both a number style and a VAT entry but no financial year.
            newCountryRow.taxAcc1 = "VAT@20%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Ethiopia"
            ' Ethiopia shares "Br" with Belarus.
            newCountryRow.currencySymbol = "Br"
            newCountryRow.currencyCode = "ETB"
            newCountryRow.subUnit = "Santim"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            ' Month 9 as text; this is the only entry with "9".
            newCountryRow.financialYear = "9"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Falkland Islands"
            newCountryRow.currencySymbol = "£"
            ' FKP is one of the £ codes. Penny is the sub-unit, as for the other £ entries.
            newCountryRow.currencyCode = "FKP"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Faroe Islands"
            newCountryRow.currencySymbol = "kr"
            ' Another literal "(none)" code. The symbol kr is also stored for Denmark, Iceland,
            ' Norway and Sweden, each with its own code.
            newCountryRow.currencyCode = "(none)"
            ' Oyra is a sub-unit name that no other entry in this table shows.
            newCountryRow.subUnit = "Oyra"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Fiji"
            newCountryRow.currencySymbol = "$"
            ' FJD, a $ entry.
            newCountryRow.currencyCode = "FJD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Finland"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            ' "VAT@24%": Substring(4) is "24%", which trims to 24. On 50.00 that is 12.00.
            newCountryRow.taxAcc1 = "VAT@24%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "France"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            ' France is a EUR entry with the space-and-comma style and no tax entry.
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "French Polynesia"
            newCountryRow.currencySymbol = "Fr"
            ' XPF is stored for French Polynesia, New Caledonia and Wallis and Futuna.
            newCountryRow.currencyCode = "XPF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Gabon, an XAF entry.
            newCountryRow.countryName = "Gabon"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "XAF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' The name itself contains a comma. Joining the list with commas and splitting it
            ' again would cut this name in two.
            newCountryRow.countryName = "Gambia, The"
            ' "D" is the symbol. Single-letter symbols such as D, L, P, Q, T and K are easy to
            ' confuse with text when printed without a space.
            newCountryRow.currencySymbol = "D"
            newCountryRow.currencyCode = "GMD"
            newCountryRow.subUnit = "Butut"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Georgia"
            newCountryRow.currencySymbol = "?"
            ' The code GEL is three letters, as for most entries.
            newCountryRow.currencyCode = "GEL"
            newCountryRow.subUnit = "Tetri"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Germany"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            ' Germany stores month 1 and no tax entry.
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Ghana"
            newCountryRow.currencySymbol = "?"
            newCountryRow.currencyCode = "GHS"
            ' The sub-unit Pesewa belongs to the GHS entry.
            newCountryRow.subUnit = "Pesewa"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Gibraltar"
            newCountryRow.currencySymbol = "£"
            ' GIP is one more £ code.
            newCountryRow.currencyCode = "GIP"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Greece"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            ' Greece stores month 1 with the space-and-comma style.
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Grenada"
            newCountryRow.currencySymbol = "$"
            ' Grenada, one of the XCD entries.
            newCountryRow.currencyCode = "XCD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Guatemala"
            ' "Q" is a one-letter symbol for GTQ.
            newCountryRow.currencySymbol = "Q"
            newCountryRow.currencyCode = "GTQ"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Guernsey"
            newCountryRow.currencySymbol = "£"
            ' Guernsey stores "(none)" as the code, while Alderney stores GGP with the same £
            ' sign.
            newCountryRow.currencyCode = "(none)"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Guinea"
            newCountryRow.currencySymbol = "Fr"
            ' Guinea stores GNF. "Guinea" and "Guinea-Bissau" are separate keys.
            newCountryRow.currencyCode = "GNF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' The hyphen is part of the key. "Guinea Bissau" with a space finds nothing.
            newCountryRow.countryName = "Guinea-Bissau"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "XOF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Guyana"
            newCountryRow.currencySymbol = "$"
            ' GYD with $.
            newCountryRow.currencyCode = "GYD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Haiti"
            ' "G" is the single-letter symbol here.
            newCountryRow.currencySymbol = "G"
            newCountryRow.currencyCode = "HTG"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Honduras"
            ' Honduras shares "L" with several other entries.
            newCountryRow.currencySymbol = "L"
            newCountryRow.currencyCode = "HNL"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Hong Kong"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "HKD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Comma grouping with dot decimals, the same style as Canada and China.
            newCountryRow.currencyFormat = "123,456,789.89"
            ' Month 4, shared with India, South Africa and the United Kingdom.
            newCountryRow.financialYear = "4"
            ' A single 0% tax entry, with taxAcc2 left empty.
            newCountryRow.taxAcc1 = "GST@0%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Hungary"
            newCountryRow.currencySymbol = "Ft"
            newCountryRow.currencyCode = "HUF"
            newCountryRow.subUnit = "Fillér"
            newCountryRow.decimalPlace = "2"
            ' Hungary uses the space-and-comma style with year-first dates.
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Year-first with slashes, as for Bhutan, Iran and Taiwan.
            newCountryRow.dateFormat = "yyyy/MM/dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Iceland"
            newCountryRow.currencySymbol = "kr"
            ' ISK is stored with two decimal places here. decimalPlace is per entry, not derived
            ' from the code.
            newCountryRow.currencyCode = "ISK"
            newCountryRow.subUnit = "Eyrir"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Dots separate day, month and year. In a .NET pattern "." is a literal, unlike "/",
            ' so the output keeps the dot whatever the culture.
            newCountryRow.dateFormat = "dd.MM.yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "India"
            newCountryRow.currencySymbol = "INR"
            newCountryRow.currencyCode = "INR"
            newCountryRow.subUnit = "Paisa"
            newCountryRow.decimalPlace = "2"
            ' Same grouping as Bangladesh. 1234567.89 in this style reads 12,34,567.89.
            newCountryRow.currencyFormat = "12,34,56,789.89"
            ' India stores month 4. A caller reading the tax field next meets "GST India", which
            ' has no rate.
            newCountryRow.financialYear = "4"
            ' This tax entry has no @ and no rate. Code that splits on @ gets one part, and there
            ' is no number to read.
            newCountryRow.taxAcc1 = "GST India"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Indonesia"
            newCountryRow.currencySymbol = "Rp"
            newCountryRow.currencyCode = "IDR"
            newCountryRow.subUnit = "Sen"
            newCountryRow.decimalPlace = "2"
            ' Indonesia uses dot grouping, but its tax field holds GST, not VAT.
            newCountryRow.currencyFormat = "123.456.789,89"
            newCountryRow.financialYear = "1"
            ' "GST@10%" parses to 10. The same text appears for Australia.
            newCountryRow.taxAcc1 = "GST@10%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Iran"
            newCountryRow.currencySymbol = "?"
            newCountryRow.currencyCode = "IRR"
            newCountryRow.subUnit = "Dinar"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            ' Month 3 as text, the only such entry. This entry also uses the year-first slash
            ' pattern.
            newCountryRow.financialYear = "3"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Year-first with slashes. Under the invariant culture a date is written as four-digit
            ' year, month and day with slashes.
            newCountryRow.dateFormat = "yyyy/MM/dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Iraq"
            ' IQD appears as both symbol and code.
            newCountryRow.currencySymbol = "IQD"
            newCountryRow.currencyCode = "IQD"
            newCountryRow.subUnit = "Fils"
            ' Three decimal places, as also for Bahrain, Kuwait, Libya, Oman and Tunisia.
            newCountryRow.decimalPlace = "3"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Ireland"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Euro with comma grouping and a dot for decimals, unlike Austria, Belgium or France.
            ' The currency does not fix the number style.
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Hyphens, day first. "-" is literal in .NET patterns, so a culture never changes it
            ' to another character.
            newCountryRow.dateFormat = "dd-MM-yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Isle of Man"
            newCountryRow.currencySymbol = "£"
            ' IMP is one of the £ codes.
            newCountryRow.currencyCode = "IMP"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Israel"
            newCountryRow.currencySymbol = "ILS"
            newCountryRow.currencyCode = "ILS"
            newCountryRow.subUnit = "Agora"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            ' Israel stores month 1 and VAT 18.
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = "VAT@18%"
            newCountryRow.taxAcc2 = ""
            ' Dot-separated, day first, shared with Iceland, Montenegro and Norway.
            newCountryRow.dateFormat = "dd.MM.yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Italy"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Italy, a EUR entry with the space-and-comma style.
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Jamaica"
            newCountryRow.currencySymbol = "$"
            ' JMD with $.
            newCountryRow.currencyCode = "JMD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Japan"
            ' Japan stores ¥ and the sub-unit Sen with "2" places. decimalPlace is set per entry
            ' and does not follow the currency.
            newCountryRow.currencySymbol = "¥"
            newCountryRow.currencyCode = "JPY"
            newCountryRow.subUnit = "Sen"
            ' Two places for JPY. Math.Round(12.345D, 2) returns 12.34, because decimal midpoints
            ' round to the even digit by default.
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = "1"
            ' The tax name here is TAX, not VAT or GST. The part before @ is free text.
            newCountryRow.taxAcc1 = "TAX@5%"
            newCountryRow.taxAcc2 = ""
            ' Year-first with hyphens. In .NET, "MM" is month and "mm" is minutes, so the case in
            ' these patterns matters.
            newCountryRow.dateFormat = "yyyy-MM-dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Jersey"
            newCountryRow.currencySymbol = "£"
            ' JEP is one of the £ codes.
            newCountryRow.currencyCode = "JEP"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Jordan"
            newCountryRow.currencySymbol = "JOD"
            newCountryRow.currencyCode = "JOD"
            ' Jordan stores JOD with two places and Piastre.
            newCountryRow.subUnit = "Piastre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Kazakhstan"
            newCountryRow.currencySymbol = "KZT"
            newCountryRow.currencyCode = "KZT"
            newCountryRow.subUnit = "Tïin"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' "VAT@12%" parses to 12. Kazakhstan has only this one tax entry.
            newCountryRow.taxAcc1 = "VAT@12%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Kenya"
            newCountryRow.currencySymbol = "KES"
            newCountryRow.currencyCode = "KES"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Kenya uses comma grouping with dot decimals and has two tax entries.
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = "VAT@16%"
            ' The zero rate is stored second here. Saudi Arabia and the United Arab Emirates store
            ' it first.
            newCountryRow.taxAcc2 = "VAT@0%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Kiribati"
            newCountryRow.currencySymbol = "$"
            ' Kiribati stores AUD with blank optional fields.
            newCountryRow.currencyCode = "AUD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' North and South Korea are kept among the K names, so the list shows them here rather
            ' than under N and S.
            newCountryRow.countryName = "North Korea"
            newCountryRow.currencySymbol = "KPW"
            newCountryRow.currencyCode = "KPW"
            newCountryRow.subUnit = "Chon"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Year-first with hyphens. North Korea sits between Kiribati and South Korea in block
            ' order.
            newCountryRow.dateFormat = "yyyy-MM-dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "South Korea"
            newCountryRow.currencySymbol = "KRW"
            newCountryRow.currencyCode = "KRW"
            newCountryRow.subUnit = "Jeon"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = "1"
            ' South Korea lists a single VAT rate of 10 with month 1.
            newCountryRow.taxAcc1 = "VAT@10%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "yyyy-MM-dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Kosovo follows South Korea in block order, so it appears after both Koreas in the
            ' list.
            newCountryRow.countryName = "Kosovo"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Kuwait"
            newCountryRow.currencySymbol = "KWD"
            newCountryRow.currencyCode = "KWD"
            ' KWD is stored as both symbol and code.
            newCountryRow.subUnit = "Fils"
            ' Three decimal places.
            newCountryRow.decimalPlace = "3"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Kyrgyzstan"
            newCountryRow.currencySymbol = "KGS"
            newCountryRow.currencyCode = "KGS"
            ' KGS appears as both symbol and code.
            newCountryRow.subUnit = "Tyiyn"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Laos"
            newCountryRow.currencySymbol = "LAK"
            newCountryRow.currencyCode = "LAK"
            ' LAK is stored as both symbol and code.
            newCountryRow.subUnit = "Att"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Latvia"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Latvia leaves the format blank but has VAT 20.
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = "VAT@20%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Lebanon"
            newCountryRow.currencySymbol = "LBP"
            newCountryRow.currencyCode = "LBP"
            newCountryRow.subUnit = "Piastre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' Lebanon stores VAT 10 with no format.
            newCountryRow.taxAcc1 = "VAT@10%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Lesotho"
            ' Lesotho shares "L" with other entries.
            newCountryRow.currencySymbol = "L"
            newCountryRow.currencyCode = "LSL"
            newCountryRow.subUnit = "Sente"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Liberia"
            newCountryRow.currencySymbol = "$"
            ' LRD with $.
            newCountryRow.currencyCode = "LRD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Libya"
            ' LYD appears as both symbol and code.
            newCountryRow.currencySymbol = "LYD"
            newCountryRow.currencyCode = "LYD"
            newCountryRow.subUnit = "Dirham"
            ' Three decimal places, as for the other entries with Fils, Baisa, Dirham or Millime
            ' set to "3". Qatar has Dirham with "2", so the sub-unit name does not fix the digit.
            newCountryRow.decimalPlace = "3"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Liechtenstein"
            newCountryRow.currencySymbol = "Fr"
            ' Liechtenstein and Switzerland both store CHF with Fr and Rappen.
            newCountryRow.currencyCode = "CHF"
            newCountryRow.subUnit = "Rappen"
            newCountryRow.decimalPlace = "2"
            ' An apostrophe groups thousands and a dot marks the decimals. Switzerland, also CHF,
            ' is stored with the space-and-comma style.
            newCountryRow.currencyFormat = "123'456'789.89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Lithuania"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Lithuania leaves the format blank, like Latvia.
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' A euro entry with a year-first date pattern, while most euro entries are day-first.
            newCountryRow.dateFormat = "yyyy-MM-dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Luxembourg"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Luxembourg is a EUR entry with all optional fields blank.
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Macau"
            ' Macau stores "P", shared with Botswana and the Sahrawi Republic entry.
            newCountryRow.currencySymbol = "P"
            newCountryRow.currencyCode = "MOP"
            newCountryRow.subUnit = "Avo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' The key is exactly "Macedoni". A lookup with any other spelling returns the
            ' all-Nothing structure.
            newCountryRow.countryName = "Macedoni"
            newCountryRow.currencySymbol = "MKD"
            newCountryRow.currencyCode = "MKD"
            newCountryRow.subUnit = "Deni"
            ' A two-place entry. The lookup key for it is the exact name stored in this block.
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Madagascar"
            newCountryRow.currencySymbol = "Ar"
            newCountryRow.currencyCode = "MGA"
            ' Iraimbilanja is stored as the sub-unit even though decimalPlace is "0".
            newCountryRow.subUnit = "Iraimbilanja"
            ' Zero decimal places, while a sub-unit name is still stored. Amounts for this entry
            ' have no digits after the point.
            newCountryRow.decimalPlace = "0"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Malawi"
            ' "MK" is a two-letter symbol for MWK.
            newCountryRow.currencySymbol = "MK"
            newCountryRow.currencyCode = "MWK"
            newCountryRow.subUnit = "Tambala"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Malaysia"
            newCountryRow.currencySymbol = "RM"
            newCountryRow.currencyCode = "MYR"
            newCountryRow.subUnit = "Sen"
            newCountryRow.decimalPlace = "2"
            ' Malaysia uses comma grouping with dot decimals.
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = ""
            ' "GST@6%" parses to 6. With the 0% entry after it, this entry yields the rates 6 and
            ' 0.
            newCountryRow.taxAcc1 = "GST@6%"
            ' A second entry at 0%, stored after the non-zero one.
            newCountryRow.taxAcc2 = "GST@0%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Maldives"
            newCountryRow.currencySymbol = "MVR"
            newCountryRow.currencyCode = "MVR"
            newCountryRow.subUnit = "Laari"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Year-first with hyphens, with no format or tax set.
            newCountryRow.dateFormat = "yyyy-MM-dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Mali"
            newCountryRow.currencySymbol = "Fr"
            ' Mali, one of the eight XOF entries.
            newCountryRow.currencyCode = "XOF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Malta"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Malta is a EUR entry with comma grouping, like Ireland.
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = "VAT@18%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Marshall Islands"
            newCountryRow.currencySymbol = "$"
            ' Marshall Islands stores USD with month-first dates.
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Month-first slashes, as for the Bahamas, Micronesia, Panama and the United States.
            newCountryRow.dateFormat = "MM/dd/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Mauritania"
            newCountryRow.currencySymbol = "UM"
            newCountryRow.currencyCode = "MRU"
            ' Khoums is stored as the sub-unit with "0" places. Math.Round(12.5D, 0) gives 12
            ' under the default rounding to even.
            newCountryRow.subUnit = "Khoums"
            ' Zero decimal places, as for Madagascar and Vanuatu.
            newCountryRow.decimalPlace = "0"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Mauritius"
            newCountryRow.currencySymbol = "?"
            newCountryRow.currencyCode = "MUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' Mauritius stores VAT 15.
            newCountryRow.taxAcc1 = "VAT@15%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Mexico"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "MXN"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            ' Mexico uses comma grouping and has no tax entry.
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Micronesia"
            ' Micronesia stores $ with no three-letter code.
            newCountryRow.currencySymbol = "$"
            ' Both a literal "(none)" code and the month-first date pattern.
            newCountryRow.currencyCode = "(none)"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "MM/dd/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Moldova"
            ' Moldova shares "L".
            newCountryRow.currencySymbol = "L"
            newCountryRow.currencyCode = "MDL"
            newCountryRow.subUnit = "Ban"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Monaco"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Monaco, a EUR entry with blank optional fields.
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Mongolia"
            newCountryRow.currencySymbol = "?"
            newCountryRow.currencyCode = "MNT"
            newCountryRow.subUnit = "Möngö"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = "VAT@10%"
            newCountryRow.taxAcc2 = ""
            ' Mongolia uses year-first hyphen dates and VAT 10.
            newCountryRow.dateFormat = "yyyy-MM-dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Montenegro"
            newCountryRow.currencySymbol = "€"
            ' Montenegro, a EUR entry with dot-separated dates.
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Dots instead of slashes. The separator is part of the pattern, so slash-separated
            ' text does not match it.
            newCountryRow.dateFormat = "dd.MM.yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Montserrat"
            newCountryRow.currencySymbol = "$"
            ' Montserrat, one of the XCD entries.
            newCountryRow.currencyCode = "XCD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Morocco"
            newCountryRow.currencySymbol = "MAD"
            newCountryRow.currencyCode = "MAD"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' Morocco lists 10 first and 20 second.
            newCountryRow.taxAcc1 = "VAT@10%"
            ' Parsed, the second rate is 20. On 100.00 it gives 20.00.
            newCountryRow.taxAcc2 = "VAT@20%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Mozambique"
            ' "MT" is the two-letter symbol for MZN.
            newCountryRow.currencySymbol = "MT"
            newCountryRow.currencyCode = "MZN"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Myanmar"
            ' "Ks" is the symbol for MMK.
            newCountryRow.currencySymbol = "Ks"
            newCountryRow.currencyCode = "MMK"
            newCountryRow.subUnit = "Pya"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Namibia"
            newCountryRow.currencySymbol = "$"
            ' Namibia stores $ and VAT 15.
            newCountryRow.currencyCode = "NAD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = "VAT@15%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Nauru"
            newCountryRow.currencySymbol = "$"
            ' Nauru stores AUD with blank optional fields.
            newCountryRow.currencyCode = "AUD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Nepal"
            newCountryRow.currencySymbol = "NPR"
            newCountryRow.currencyCode = "NPR"
            newCountryRow.subUnit = "Paisa"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            ' Month 7 for Nepal, the same as Australia.
            newCountryRow.financialYear = "7"
            ' "VAT@13%" parses to 13.
            newCountryRow.taxAcc1 = "VAT@13%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Netherlands"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            ' The Netherlands stores month 1 with the space-and-comma style.
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "New Caledonia"
            newCountryRow.currencySymbol = "Fr"
            ' New Caledonia, an XPF entry.
            newCountryRow.currencyCode = "XPF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "New Zealand"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "NZD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            ' Month 7 with comma grouping.
            newCountryRow.financialYear = "7"
            ' "GST@15%" parses to 15. On 40.00 that is 6.00.
            newCountryRow.taxAcc1 = "GST@15%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Nicaragua"
            ' "C$" contains $, so an exact match on "$" misses it.
            newCountryRow.currencySymbol = "C$"
            newCountryRow.currencyCode = "NIO"
            newCountryRow.subUnit = "Centavo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Niger and Nigeria are separate keys, so a lookup of "Niger" returns only this entry.
            newCountryRow.countryName = "Niger"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "XOF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Nigeria"
            newCountryRow.currencySymbol = "NGN"
            newCountryRow.currencyCode = "NGN"
            ' NGN is stored as both symbol and code.
            newCountryRow.subUnit = "Kobo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Niue"
            newCountryRow.currencySymbol = "$"
            ' Niue stores NZD.
            newCountryRow.currencyCode = "NZD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' Northern Cyprus sits between Niue and Norway, while Cyprus sits among the C names.
            newCountryRow.countryName = "Northern Cyprus"
            newCountryRow.currencySymbol = "TRY"
            ' TRY is shared with Turkey, which sets a style and a VAT entry that this entry leaves
            ' blank.
            newCountryRow.currencyCode = "TRY"
            newCountryRow.subUnit = "Kurus"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Norway"
            newCountryRow.currencySymbol = "kr"
            newCountryRow.currencyCode = "NOK"
            newCountryRow.subUnit = "Øre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Dot-separated, day first.
            newCountryRow.dateFormat = "dd.MM.yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Oman"
            newCountryRow.currencySymbol = "OMR"
            newCountryRow.currencyCode = "OMR"
            ' Baisa is stored as the sub-unit with "3" places.
            newCountryRow.subUnit = "Baisa"
            ' Three decimal places.
            newCountryRow.decimalPlace = "3"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Pakistan"
            newCountryRow.currencySymbol = "PKR"
            newCountryRow.currencyCode = "PKR"
            newCountryRow.subUnit = "Paisa"
            newCountryRow.decimalPlace = "2"
            ' Pakistan uses comma grouping with dot decimals.
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = "7"
            ' "GST@17%" parses to 17.
            newCountryRow.taxAcc1 = "GST@17%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Palau"
            ' Palau stores $ with no code.
            newCountryRow.currencySymbol = "$"
            ' Literal "(none)" code.
            newCountryRow.currencyCode = "(none)"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Shares JOD with Jordan; every field is set separately here.
            newCountryRow.countryName = "Palestine"
            ' Palestine stores JOD as both symbol and code.
            newCountryRow.currencySymbol = "JOD"
            newCountryRow.currencyCode = "JOD"
            newCountryRow.subUnit = "Piastre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Panama"
            ' "B/." contains a slash and a dot. Any code that splits or escapes on those
            ' characters must take the symbol into account.
            newCountryRow.currencySymbol = "B/."
            newCountryRow.currencyCode = "PAB"
            ' Centésimo has an accented letter. Uruguay stores the same text.
            newCountryRow.subUnit = "Centésimo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Month-first slashes.
            newCountryRow.dateFormat = "MM/dd/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Papua New Guinea"
            ' "K" is the symbol for PGK.
            newCountryRow.currencySymbol = "K"
            newCountryRow.currencyCode = "PGK"
            newCountryRow.subUnit = "Toea"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Paraguay"
            ' PYG is stored as both symbol and code.
            newCountryRow.currencySymbol = "PYG"
            newCountryRow.currencyCode = "PYG"
            newCountryRow.subUnit = "Céntimo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Peru"
            ' "S/." contains a slash and a dot, like Panama's symbol.
            newCountryRow.currencySymbol = "S/."
            newCountryRow.currencyCode = "PEN"
            newCountryRow.subUnit = "Céntimo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Philippines"
            newCountryRow.currencySymbol = "PHP"
            newCountryRow.currencyCode = "PHP"
            newCountryRow.subUnit = "Sentimo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = ""
            ' "VAT@12%" parses to 12. The Philippines has two tax entries.
            newCountryRow.taxAcc1 = "VAT@12%"
            ' A 0% entry stored second.
            newCountryRow.taxAcc2 = "VAT@0%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Pitcairn Islands"
            newCountryRow.currencySymbol = "$"
            ' Pitcairn Islands stores NZD.
            newCountryRow.currencyCode = "NZD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Poland"
            ' Poland stores the symbol as "zl".
            newCountryRow.currencySymbol = "zl"
            newCountryRow.currencyCode = "PLN"
            newCountryRow.subUnit = "Grosz"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Portugal"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            ' Portugal stores month 1.
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Qatar"
            newCountryRow.currencySymbol = "QAR"
            newCountryRow.currencyCode = "QAR"
            ' Qatar stores Dirham with "2" places.
            newCountryRow.subUnit = "Dirham"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            ' Month 1 without a tax entry.
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Romania"
            ' The symbol "lei" is lowercase.
            newCountryRow.currencySymbol = "lei"
            newCountryRow.currencyCode = "RON"
            newCountryRow.subUnit = "Ban"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Russia"
            newCountryRow.currencySymbol = "RUB"
            newCountryRow.currencyCode = "RUB"
            newCountryRow.subUnit = "Kopek"
            newCountryRow.decimalPlace = "2"
            ' Russia uses the space-and-comma style.
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = "1"
            ' Higher rate first (18), then 10. A caller that wants the standard rate cannot rely
            ' on taxAcc1 or taxAcc2 by position.
            newCountryRow.taxAcc1 = "VAT@18%"
            newCountryRow.taxAcc2 = "VAT@10%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Rwanda"
            newCountryRow.currencySymbol = "Fr"
            ' RWF with Fr and Centime.
            newCountryRow.currencyCode = "RWF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Saba and Sint Eustatius store identical field values apart from the name.
            newCountryRow.countryName = "Saba"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Sahrawi Republic"
            ' "P" is shared with Botswana and Macau.
            newCountryRow.currencySymbol = "P"
            ' Literal "(none)" code, with P as the symbol.
            newCountryRow.currencyCode = "(none)"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Saint Helena"
            newCountryRow.currencySymbol = "£"
            ' SHP is stored for Saint Helena and Tristan da Cunha.
            newCountryRow.currencyCode = "SHP"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' Saint Kitts and Nevis, one of the XCD entries.
            newCountryRow.countryName = "Saint Kitts and Nevis"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "XCD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' Saint Lucia, an XCD entry.
            newCountryRow.countryName = "Saint Lucia"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "XCD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' At over thirty characters, this is one of the longest keys in the table, and it must
            ' be matched exactly.
            newCountryRow.countryName = "Saint Vincent and the Grenadines"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "XCD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Samoa"
            ' "T" is the single-letter symbol for WST.
            newCountryRow.currencySymbol = "T"
            newCountryRow.currencyCode = "WST"
            newCountryRow.subUnit = "Sene"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "San Marino"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' San Marino, a EUR entry with blank format.
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Accented letters are part of the key. Hashtable compares strings ordinally, so a
            ' decomposed é (e plus a combining accent) does not match the precomposed é stored
            ' here.
            newCountryRow.countryName = "São Tomé and Príncipe"
            newCountryRow.currencySymbol = "Db"
            newCountryRow.currencyCode = "STD"
            newCountryRow.subUnit = "Cêntimo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Saudi Arabia"
            newCountryRow.currencySymbol = "SAR"
            newCountryRow.currencyCode = "SAR"
            ' Halala is stored as the sub-unit.
            newCountryRow.subUnit = "Halala"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' The 0% entry comes first and 5% second, the opposite order to Bahrain.
            newCountryRow.taxAcc1 = "VAT@0%"
            newCountryRow.taxAcc2 = "VAT@5%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)



            ' Senegal, one of the XOF entries.
            newCountryRow.countryName = "Senegal"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "XOF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Serbia"
            newCountryRow.currencySymbol = "RSD"
            newCountryRow.currencyCode = "RSD"
            newCountryRow.subUnit = "Para"
            newCountryRow.decimalPlace = "2"
            ' Serbia uses the space-and-comma style.
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Seychelles"
            ' SCR is stored as both symbol and code.
            newCountryRow.currencySymbol = "SCR"
            newCountryRow.currencyCode = "SCR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Sierra Leone"
            ' "Le" is the symbol for SLL.
            newCountryRow.currencySymbol = "Le"
            newCountryRow.currencyCode = "SLL"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Singapore"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "SGD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = "1"
            ' "GST@7%" parses to 7. On 300.00 that is 21.00.
            newCountryRow.taxAcc1 = "GST@7%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' Sint Eustatius stores USD.
            newCountryRow.countryName = "Sint Eustatius"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Sint Maarten"
            newCountryRow.currencySymbol = "ƒ"
            newCountryRow.currencyCode = "ANG"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Sint Maarten stores ANG with no format.
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Slovakia"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' Slovakia and Slovenia are EUR entries with the space-and-comma style.
            newCountryRow.countryName = "Slovenia"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Solomon Islands"
            newCountryRow.currencySymbol = "$"
            ' SBD with $.
            newCountryRow.currencyCode = "SBD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Somalia"
            ' "Sh" is shared with Tanzania and Uganda.
            newCountryRow.currencySymbol = "Sh"
            newCountryRow.currencyCode = "SOS"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Somaliland"
            ' "Sl" is the symbol, with the code "(none)".
            newCountryRow.currencySymbol = "Sl"
            ' Literal "(none)" code.
            newCountryRow.currencyCode = "(none)"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "South Africa"
            ' ZAR is stored as both symbol and code.
            newCountryRow.currencySymbol = "ZAR"
            newCountryRow.currencyCode = "ZAR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' South Africa uses the space-and-comma style.
            newCountryRow.currencyFormat = "123 456 789,89"
            ' Month 4 as text, also used by Hong Kong, India and the United Kingdom. This entry is
            ' year-first with hyphens for dates.
            newCountryRow.financialYear = "4"
            newCountryRow.taxAcc1 = "VAT@15%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "yyyy-MM-dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' South Georgia stores £ with the code "(none)".
            newCountryRow.countryName = "South Georgia"
            newCountryRow.currencySymbol = "£"
            ' Literal "(none)" code.
            newCountryRow.currencyCode = "(none)"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' South Ossetia stores RUB.
            newCountryRow.countryName = "South Ossetia"
            newCountryRow.currencySymbol = "RUB"
            newCountryRow.currencyCode = "RUB"
            newCountryRow.subUnit = "Kopek"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            ' This block comes before South Sudan, so the list shows Spain between South Ossetia
            ' and South Sudan.
            newCountryRow.countryName = "Spain"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            ' Spain stores month 1.
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "South Sudan"
            ' SSP is one of the £ codes.
            newCountryRow.currencySymbol = "£"
            newCountryRow.currencyCode = "SSP"
            newCountryRow.subUnit = "Piastre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Sri Lanka"
            newCountryRow.currencySymbol = "Rs"
            newCountryRow.currencyCode = "LKR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' Sri Lanka uses the space-and-comma style.
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = "VAT@15%"
            ' Two taxes with the 0% entry second.
            newCountryRow.taxAcc2 = "VAT@0%"
            ' Single d and M do not pad, so day 5 of month 3 begins "5-3-". ParseExact with this
            ' pattern must receive the same unpadded form.
            newCountryRow.dateFormat = "d-M-yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Sudan"
            ' SDG is stored as both symbol and code.
            newCountryRow.currencySymbol = "SDG"
            newCountryRow.currencyCode = "SDG"
            newCountryRow.subUnit = "Piastre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Suriname"
            newCountryRow.currencySymbol = "$"
            ' SRD with $.
            newCountryRow.currencyCode = "SRD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Swaziland"
            newCountryRow.currencySymbol = "L"
            newCountryRow.currencyCode = "SZL"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            ' "VAT@14%" parses to 14.
            newCountryRow.taxAcc1 = "VAT@14%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Sweden"
            newCountryRow.currencySymbol = "kr"
            newCountryRow.currencyCode = "SEK"
            ' Öre with an umlaut, distinct from Øre in ordinal comparison.
            newCountryRow.subUnit = "Öre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Switzerland"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "CHF"
            newCountryRow.subUnit = "Rappen"
            newCountryRow.decimalPlace = "2"
            ' Same CHF currency as Liechtenstein but a different number style.
            newCountryRow.currencyFormat = "123 456 789,89"
            ' Switzerland stores month 1.
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Syria"
            newCountryRow.currencySymbol = "SYP"
            newCountryRow.currencyCode = "SYP"
            ' SYP is stored as both symbol and code.
            newCountryRow.subUnit = "Piastre"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Taiwan"
            ' TWD with $.
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "TWD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = "1"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            ' Year-first with slashes.
            newCountryRow.dateFormat = "yyyy/MM/dd"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Tajikistan"
            newCountryRow.currencySymbol = "TJS"
            newCountryRow.currencyCode = "TJS"
            ' Diram is the sub-unit for TJS.
            newCountryRow.subUnit = "Diram"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Tanzania"
            ' "Sh" for TZS.
            newCountryRow.currencySymbol = "Sh"
            newCountryRow.currencyCode = "TZS"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Thailand"
            newCountryRow.currencySymbol = "THB"
            newCountryRow.currencyCode = "THB"
            newCountryRow.subUnit = "Satang"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = "123,456,789.89"
            ' Month 10 with comma grouping.
            newCountryRow.financialYear = "10"
            newCountryRow.taxAcc1 = "VAT@7%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' Togo, one of the XOF entries.
            newCountryRow.countryName = "Togo"
            newCountryRow.currencySymbol = "Fr"
            newCountryRow.currencyCode = "XOF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Tonga"
            ' "T$" contains $.
            newCountryRow.currencySymbol = "T$"
            newCountryRow.currencyCode = "TOP"
            newCountryRow.subUnit = "Seniti"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Transnistria"
            ' The symbol repeats the code.
            newCountryRow.currencySymbol = "PRB"
            newCountryRow.currencyCode = "PRB"
            ' Kopek is shared with the RUB entries.
            newCountryRow.subUnit = "Kopek"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Trinidad and Tobago"
            newCountryRow.currencySymbol = "$"
            ' TTD with $.
            newCountryRow.currencyCode = "TTD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Tristan da Cunha"
            newCountryRow.currencySymbol = "£"
            ' Tristan da Cunha shares SHP with Saint Helena.
            newCountryRow.currencyCode = "SHP"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Tunisia"
            newCountryRow.currencySymbol = "?.?"
            ' TND with "3" places.
            newCountryRow.currencyCode = "TND"
            newCountryRow.subUnit = "Millime"
            ' Three decimal places.
            newCountryRow.decimalPlace = "3"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Turkey"
            newCountryRow.currencySymbol = "?"
            newCountryRow.currencyCode = "TRY"
            newCountryRow.subUnit = "Kurus"
            newCountryRow.decimalPlace = "2"
            ' Turkey uses dot grouping.
            newCountryRow.currencyFormat = "123.456.789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = "VAT@18%"
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Turkmenistan"
            ' "m" is a lowercase single-letter symbol.
            newCountryRow.currencySymbol = "m"
            newCountryRow.currencyCode = "TMT"
            newCountryRow.subUnit = "Tennesi"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Turks and Caicos Islands"
            newCountryRow.currencySymbol = "$"
            ' Turks and Caicos Islands stores USD.
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Tuvalu"
            newCountryRow.currencySymbol = "$"
            ' TVD with $, not AUD.
            newCountryRow.currencyCode = "TVD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Uganda"
            newCountryRow.currencySymbol = "Sh"
            ' "Sh" for UGX.
            newCountryRow.currencyCode = "UGX"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Ukraine"
            newCountryRow.currencySymbol = "UAH"
            newCountryRow.currencyCode = "UAH"
            newCountryRow.subUnit = "Kopiyka"
            newCountryRow.decimalPlace = "2"
            ' Ukraine uses the space-and-comma style.
            newCountryRow.currencyFormat = "123 456 789,89"
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "United Arab Emirates"
            newCountryRow.currencySymbol = "AED"
            newCountryRow.currencyCode = "AED"
            ' Fils with "2" places here, while Bahrain, Iraq and Kuwait store Fils with "3" and
            ' Yemen with "2". The sub-unit name does not fix the digit count.
            newCountryRow.subUnit = "Fils"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            ' Month 1 with two tax entries.
            newCountryRow.financialYear = "1"
            ' 0% first and 5% second, as for Saudi Arabia.
            newCountryRow.taxAcc1 = "VAT@0%"
            newCountryRow.taxAcc2 = "VAT@5%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "United Kingdom"
            newCountryRow.currencySymbol = "£"
            newCountryRow.currencyCode = "GBP"
            newCountryRow.subUnit = "Penny"
            newCountryRow.decimalPlace = "2"
            ' The United Kingdom uses comma grouping with dot decimals.
            newCountryRow.currencyFormat = "123,456,789.89"
            newCountryRow.financialYear = "4"
            ' 20 first and 5 second; taxAcc1 holds the higher rate here.
            newCountryRow.taxAcc1 = "VAT@20%"
            newCountryRow.taxAcc2 = "VAT@5%"
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "United States"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "USD"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            ' The United States uses comma grouping with dot decimals.
            newCountryRow.currencyFormat = "123,456,789.89"
            ' Month 10 as text with month-first dates.
            newCountryRow.financialYear = "10"
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "MM/dd/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Uruguay"
            newCountryRow.currencySymbol = "$"
            newCountryRow.currencyCode = "UYU"
            ' Centésimo is shared with Panama.
            newCountryRow.subUnit = "Centésimo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Uzbekistan"
            ' "so'm" contains an apostrophe, which needs escaping wherever text is placed inside
            ' single quotes.
            newCountryRow.currencySymbol = "so'm"
            newCountryRow.currencyCode = "UZS"
            newCountryRow.subUnit = "Tiyin"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Vanuatu"
            newCountryRow.currencySymbol = "Vt"
            newCountryRow.currencyCode = "VUV"
            ' The sub-unit is the literal text "(none)", paired with zero decimal places.
            newCountryRow.subUnit = "(none)"
            ' Math.Round(7.5D, 0) gives 8 under the default rounding to even.
            newCountryRow.decimalPlace = "0"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            ' Vatican City, a EUR entry with blank optional fields.
            newCountryRow.countryName = "Vatican City"
            newCountryRow.currencySymbol = "€"
            newCountryRow.currencyCode = "EUR"
            newCountryRow.subUnit = "Cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Venezuela"
            newCountryRow.currencySymbol = "Bs"
            ' "Bs" without a dot differs from Bolivia's "Bs.".
            newCountryRow.currencyCode = "VEF"
            newCountryRow.subUnit = "Céntimo"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)

            newCountryRow.countryName = "Vietnam"
            ' VND is stored as both symbol and code.
            newCountryRow.currencySymbol = "VND"
            newCountryRow.currencyCode = "VND"
            newCountryRow.subUnit = "Hào"
            ' The only entry with one decimal place. Amounts for it keep a single digit after the
            ' point, such as 12.5.
            newCountryRow.decimalPlace = "1"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Wallis and Futuna"
            newCountryRow.currencySymbol = "Fr"
            ' Wallis and Futuna, an XPF entry.
            newCountryRow.currencyCode = "XPF"
            newCountryRow.subUnit = "Centime"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Yemen"
            newCountryRow.currencySymbol = "YER"
            newCountryRow.currencyCode = "YER"
            ' Yemen stores Fils with "2" places.
            newCountryRow.subUnit = "Fils"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Zambia"
            newCountryRow.currencySymbol = "ZK"
            ' "ZK" is the symbol for ZMW.
            newCountryRow.currencyCode = "ZMW"
            newCountryRow.subUnit = "Ngwee"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            arrCountryList.Add(newCountryRow.countryName)


            newCountryRow.countryName = "Zimbabwe"
            ' "Z$" contains $.
            newCountryRow.currencySymbol = "Z$"
            newCountryRow.currencyCode = "ZWD"
            ' Lowercase "cent" differs from "Cent" in ordinal comparison, so grouping by sub-unit
            ' text separates this entry from the Cent entries.
            newCountryRow.subUnit = "cent"
            newCountryRow.decimalPlace = "2"
            newCountryRow.currencyFormat = ""
            newCountryRow.financialYear = ""
            newCountryRow.taxAcc1 = ""
            newCountryRow.taxAcc2 = ""
            newCountryRow.dateFormat = "dd/MM/yyyy"
            ' The last Add into the table. After it, the table and list each hold one item per
            ' block.
            countryHashMap.Add(newCountryRow.countryName, newCountryRow)
            ' Zimbabwe is the last name, so it is the final item of the list.
            arrCountryList.Add(newCountryRow.countryName)


        End Sub
        ''' <summary>
        ''' Returns the list object this instance holds, not a copy. Changes made through it show up
        ''' in later calls on this instance but never reach the lookup table, so a name added here
        ''' still gets the all-Nothing structure from getDetailsGivenCountryName. Items come back as
        ''' Object and hold String names in block order.
        ''' </summary>
        Public Function getCountryList() As ArrayList
            ' ArrayList.Sort on the returned list reorders this instance's own list for every
            ' later caller, because the field itself is returned.
            Return arrCountryList
        End Function
        ''' <summary>
        ''' Finds one entry by exact, case-sensitive name. An unknown name returns a CountryList
        ''' with every field Nothing instead of throwing; test countryName Is Nothing to detect it.
        ''' A name of Nothing makes Hashtable.Contains throw ArgumentNullException.
        ''' </summary>
        Public Function getDetailsGivenCountryName(ByVal countryName As String) As CountryList
            ' Starts as the all-Nothing value, which is what an unknown name gets back.
            Dim retStruct As New CountryList
            ' Hashtable's Item returns Nothing for a missing key. The Contains test keeps
            ' retStruct at its New value in that case, instead of assigning Nothing.
            If countryHashMap.Contains(countryName) Then
                ' Item returns Object. Assigning it unboxes a copy, so changes the caller makes to
                ' the returned structure never alter the stored entry.
                retStruct = countryHashMap.Item(countryName)
            End If
            ' Returns either the unboxed copy or the all-Nothing value. The table entry is never
            ' exposed by reference.
            Return retStruct
        End Function
    End Class

    ''' <summary>
    ''' One country's settings. It is a structure, so every assignment copies all ten fields, and
    ''' editing a copy never changes the table. All fields are String, including numeric ones such
    ''' as decimalPlace and financialYear. A default value has every field Nothing, which is how the
    ''' lookup reports an unknown name.
    ''' </summary>
    Public Structure CountryList
        ''' <summary>
        ''' Also the table key and the text in the country list. All three must be the same string
        ''' for a listed name to be found.
        ''' </summary>
        Public countryName As String
        ''' <summary>
        ''' The display sign. It may repeat the code, and one sign such as $ or £ is shared by many
        ''' currencies.
        ''' </summary>
        Public currencySymbol As String
        ''' <summary>
        ''' Three letters in most entries; some hold the literal text "(none)".
        ''' </summary>
        Public currencyCode As String
        ''' <summary>
        ''' Name of the smaller unit. One entry holds "(none)".
        ''' </summary>
        Public subUnit As String
        ''' <summary>
        ''' One digit as text, from "0" to "3" in this table.
        ''' </summary>
        Public decimalPlace As String
        ''' <summary>
        ''' The sample 123456789.89 in the country's style, or empty.
        ''' </summary>
        Public currencyFormat As String
        ''' <summary>
        ''' Month number as text, or empty. The values used are 1, 3, 4, 7, 9 and 10.
        ''' </summary>
        Public financialYear As String
        ''' <summary>
        ''' Usually name@rate%, or empty. Whether taxAcc1 or taxAcc2 holds the higher rate varies by
        ''' entry.
        ''' </summary>
        Public taxAcc1 As String
        ''' <summary>
        ''' The second tax entry, empty where an entry has at most one. It is never filled while
        ''' taxAcc1 is empty.
        ''' </summary>
        Public taxAcc2 As String
        ''' <summary>
        ''' A date pattern string. Day-first, month-first and year-first orders all occur, with
        ''' slash, hyphen and dot separators.
        ''' </summary>
        Public dateFormat As String
    End Structure
End Module
