' Builds a quiz set of country and capital pairs. Data writes a fixed table of countries and their
' capitals into two parallel module-level arrays. GetVocabData then copies 100 of those pairs into
' MVocabData.VocabData, choosing each one by an index taken from an array that CRandomGenerator
' fills. The two arrays are the state the methods share, so Data must run before the copy loop
' reads them, and GetVocabData makes that call itself. Any exception raised inside either method's
' Try block is caught and handed to MExceptionHandler.HandleException along with this module's
' name.
Option Explicit On
Imports System
Imports System.Windows.Forms
''' <summary>
''' Being a standard module, its members need no instance, and the arrays declared below keep their
''' contents for as long as the application runs.
''' </summary>
Module MCountriesCapitals

#Region "Declarations"

    ''' <summary>
    ''' Passed as the first argument to MExceptionHandler.HandleException from both Catch blocks in
    ''' this module.
    ''' </summary>
    Private _strModuleName As String = "MCountriesCapitals"

#End Region

#Region "Vocabulary Variables"

    ''' <summary>
    ''' Parallel arrays: strQuestion(k) holds a country and strAnswer(k) holds its capital at the
    ''' same index k, so both must always be written and read with the same index. The upper bound
    ''' of 191 gives 192 slots (0 through 191), the same size as intRand in GetVocabData.
    ''' </summary>
    Private strQuestion(191) As String
    ''' <summary>
    ''' Answer half of each pair. Because the array is module-level, its contents persist between
    ''' calls, and each call to Data simply overwrites the same slots with the same values.
    ''' </summary>
    Private strAnswer(191) As String

#End Region

#Region "Get Vocab Data"
    ''' <summary>
    ''' Fills VocabData entries 0 to 99 with country and capital pairs. It asks CRandomGenerator to
    ''' fill intRand, then calls Data so both arrays are loaded, then uses intRand(0) through
    ''' intRand(99) as positions into those arrays. The rest of intRand is not read here.
    ''' MVocabData.VocabData must already have at least 100 elements, or the loop fails partway
    ''' through.
    ''' </summary>
    Public Sub GetVocabData()
        ' One Try covers the whole sequence. A failure anywhere (creating the generator, filling
        ' intRand, or indexing the arrays) stops the loop at that point. VocabData entries written
        ' before the failure keep their new values, and later entries keep whatever they held
        ' before.
        Try
            'this creates the variable i for the first for loop
            'which is used to define the strings
            Dim i As Integer = 0

            'this integer array is used to store the array for the random
            'numbers.  It has to have the same length as the number of words
            'in this package
            Dim intRand(191) As Integer
            'this creates an instance of the random generator class
            Dim clsRand As New CRandomGenerator()
            'this populates the array with random numbers
            clsRand.RandomNumbers(intRand)
            'this gets the vocabulary from the subroutine below
            Data()
            'this populates the structure with information from
            'questions and answers based on aforementioned random
            'generator
            For i = 0 To 99
                ' intRand(i) is used directly as an array index, so each value RandomNumbers
                ' writes must lie in 0 to 191; a value outside that range raises
                ' IndexOutOfRangeException, which is caught below. Example: if intRand(0) is 3,
                ' VocabData(0).Question becomes strQuestion(3), which is "Madagascar". If two
                ' intRand values are equal, the same pair appears twice in VocabData.
                MVocabData.VocabData(i).Question = strQuestion(intRand(i))
                ' Uses the same intRand(i) as the question on the line above, which is what keeps
                ' each country paired with its own capital. A different index here would pair a
                ' country with some other country's capital.
                MVocabData.VocabData(i).Answer = strAnswer(intRand(i))
            Next
        Catch ex As Exception
            ' Reports through the shared handler with the module name and a third argument of 0,
            ' the same arguments Data's Catch block uses. Whether anything runs after this point
            ' is up to that handler.
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub
#End Region

#Region "Vocabulary"
    ''' <summary>
    ''' Loads the fixed table into strQuestion and strAnswer. Each pair is written at index i, and i
    ''' goes up by one before every following pair, so a pair's index is just its place in this
    ''' listing: the first pair is index 0 and the last (Latvia) is index 190, making 191 pairs. The
    ''' listing runs from Lithuania to Zimbabwe, then Lebanon to Liechtenstein, then Afghanistan
    ''' through Latvia. GetVocabData picks pairs only by index, so reordering pairs changes which
    ''' index holds each one. The total must stay within the arrays' 0 to 191 bounds.
    ''' </summary>
    Private Sub Data()
        ' A failure in any assignment is caught inside Data, so GetVocabData's own Catch never
        ' sees it. If the handler returns, GetVocabData's copy loop then runs over arrays that
        ' were only partly loaded.
        Try
            'define the variable
            Dim i As Integer = 0
            ' Index 0. Each pair writes its question and its answer at the same i before i moves
            ' on.
            strQuestion(i) = "Lithuania"
            strAnswer(i) = "Vilnius"

            ' Incrementing before each pair, rather than after, is what keeps the first pair at
            ' index 0. A pair inserted anywhere in this listing needs its own i += 1 ahead of it,
            ' or it overwrites the pair before it.
            i += 1
            strQuestion(i) = "Luxembourg"
            ' A capital may be the same text as its country, as it is here; nothing requires the
            ' two strings to differ.
            strAnswer(i) = "Luxembourg"

            i += 1
            strQuestion(i) = "Macedonia"
            strAnswer(i) = "Skopje"

            i += 1
            strQuestion(i) = "Madagascar"
            strAnswer(i) = "Antananarivo"

            i += 1
            strQuestion(i) = "Malawi"
            strAnswer(i) = "Lilongwe"

            i += 1
            strQuestion(i) = "Malaysia"
            strAnswer(i) = "Kuala Lumpur"

            i += 1
            strQuestion(i) = "Maldives"
            strAnswer(i) = "Male"

            i += 1
            strQuestion(i) = "Mali"
            strAnswer(i) = "Bamako"

            i += 1
            strQuestion(i) = "Malta"
            strAnswer(i) = "Valletta"

            i += 1
            strQuestion(i) = "Marshall Islands"
            strAnswer(i) = "Majuro"

            i += 1
            strQuestion(i) = "Mauritania"
            strAnswer(i) = "Nouakchott"

            i += 1
            strQuestion(i) = "Mauritius"
            strAnswer(i) = "Port Louis"

            i += 1
            strQuestion(i) = "Mexico"
            strAnswer(i) = "Mexico City"

            i += 1
            strQuestion(i) = "Micronesia"
            strAnswer(i) = "Palikir"

            i += 1
            strQuestion(i) = "Moldova"
            strAnswer(i) = "Chisinau"

            i += 1
            strQuestion(i) = "Monaco"
            strAnswer(i) = "Monaco"

            i += 1
            strQuestion(i) = "Mongolia"
            strAnswer(i) = "Ulaanbaatar"

            i += 1
            strQuestion(i) = "Morocco"
            strAnswer(i) = "Rabat"

            i += 1
            strQuestion(i) = "Mozambique"
            strAnswer(i) = "Maputo"

            i += 1
            strQuestion(i) = "Namibia"
            strAnswer(i) = "Windhoek"

            i += 1
            strQuestion(i) = "Naura"
            strAnswer(i) = "Yaren District"

            i += 1
            strQuestion(i) = "Nepal"
            strAnswer(i) = "Kathmandu"

            i += 1
            strQuestion(i) = "Netherlands"
            strAnswer(i) = "Amsterdam"

            i += 1
            strQuestion(i) = "New Zealand"
            strAnswer(i) = "Wellington"

            i += 1
            strQuestion(i) = "Nicaragua"
            strAnswer(i) = "Managua"

            i += 1
            strQuestion(i) = "Niger"
            strAnswer(i) = "Niamey"

            i += 1
            strQuestion(i) = "Nigeria"
            strAnswer(i) = "Abuja"

            i += 1
            strQuestion(i) = "Norway"
            strAnswer(i) = "Oslo"

            i += 1
            strQuestion(i) = "Oman"
            strAnswer(i) = "Muscat"

            i += 1
            strQuestion(i) = "Pakistan"
            strAnswer(i) = "Islamabad"

            i += 1
            strQuestion(i) = "Palau"
            strAnswer(i) = "Koror"

            i += 1
            strQuestion(i) = "Panama"
            strAnswer(i) = "Panama City"

            i += 1
            strQuestion(i) = "Papua New Guinea"
            strAnswer(i) = "Port Moresby"

            i += 1
            strQuestion(i) = "Paraguay"
            strAnswer(i) = "Asuncion"

            i += 1
            strQuestion(i) = "Peru"
            strAnswer(i) = "Lima"

            i += 1
            strQuestion(i) = "Philippines"
            strAnswer(i) = "Manila"

            i += 1
            strQuestion(i) = "Poland"
            strAnswer(i) = "Warsaw"

            i += 1
            strQuestion(i) = "Portugal"
            strAnswer(i) = "Lisbon"

            i += 1
            strQuestion(i) = "Qatar"
            strAnswer(i) = "Doha"

            i += 1
            strQuestion(i) = "Romania"
            strAnswer(i) = "Bucharest"

            i += 1
            strQuestion(i) = "Russia"
            strAnswer(i) = "Moscow"

            i += 1
            strQuestion(i) = "Rwanda"
            strAnswer(i) = "Kigali"

            i += 1
            strQuestion(i) = "St. Kitts and Nevis"
            strAnswer(i) = "Basseterre"

            i += 1
            strQuestion(i) = "St. Lucia"
            strAnswer(i) = "Castries"

            i += 1
            strQuestion(i) = "St. Vincent and the Grenadines"
            strAnswer(i) = "Kingstown"

            i += 1
            strQuestion(i) = "Samoa"
            strAnswer(i) = "Apia"

            i += 1
            strQuestion(i) = "San Marino"
            strAnswer(i) = "San Marino"

            i += 1
            strQuestion(i) = "Sao Tome and Principe"
            strAnswer(i) = "Sao Tome"

            i += 1
            strQuestion(i) = "Saudi Arabia"
            strAnswer(i) = "Riyadh"

            i += 1
            strQuestion(i) = "Senegal"
            strAnswer(i) = "Dakar"

            i += 1
            strQuestion(i) = "Seychelles"
            strAnswer(i) = "Victoria"

            i += 1
            strQuestion(i) = "Sierra Leone"
            strAnswer(i) = "Freetown"

            i += 1
            strQuestion(i) = "Singapore"
            strAnswer(i) = "Singapore"

            i += 1
            strQuestion(i) = "Slovokia"
            strAnswer(i) = "Bratislava"

            i += 1
            strQuestion(i) = "Slovenia"
            strAnswer(i) = "Ljubljana"

            i += 1
            strQuestion(i) = "Solomon Islands"
            strAnswer(i) = "Honiara"

            i += 1
            strQuestion(i) = "Somalia"
            strAnswer(i) = "Mogadishu"

            i += 1
            strQuestion(i) = "South Africa"
            strAnswer(i) = "Pretoria"

            i += 1
            strQuestion(i) = "Spain"
            strAnswer(i) = "Madrid"

            i += 1
            strQuestion(i) = "Sri Lanka"
            strAnswer(i) = "Colombo"

            i += 1
            strQuestion(i) = "Sudan"
            strAnswer(i) = "Khartoum"

            i += 1
            strQuestion(i) = "Suriname"
            strAnswer(i) = "Paramaribo"

            i += 1
            strQuestion(i) = "Swaziland"
            strAnswer(i) = "Mbabane"

            i += 1
            strQuestion(i) = "Sweden"
            strAnswer(i) = "Stockholm"

            i += 1
            strQuestion(i) = "Switzerland"
            strAnswer(i) = "Bern"

            i += 1
            strQuestion(i) = "Syria"
            strAnswer(i) = "Damascus"

            i += 1
            strQuestion(i) = "Taiwan"
            strAnswer(i) = "Taipei"

            i += 1
            strQuestion(i) = "Tajikistan"
            strAnswer(i) = "Dushanbe"

            i += 1
            strQuestion(i) = "Tanzania"
            strAnswer(i) = "Dar es Salaam"

            i += 1
            strQuestion(i) = "Thailand"
            strAnswer(i) = "Bangkok"

            i += 1
            strQuestion(i) = "Togo"
            strAnswer(i) = "Lome"

            i += 1
            strQuestion(i) = "Tonga"
            ' The apostrophe sits inside a double-quoted literal, so Visual Basic treats it as
            ' text and not as the start of a comment.
            strAnswer(i) = "Nuku'alofa"

            i += 1
            strQuestion(i) = "Trinidad and Tobago"
            strAnswer(i) = "Port-of-Spain"

            i += 1
            strQuestion(i) = "Tunisia"
            strAnswer(i) = "Tunis"

            i += 1
            strQuestion(i) = "Turkey"
            strAnswer(i) = "Ankara"

            i += 1
            strQuestion(i) = "Turkmenistan"
            strAnswer(i) = "Ashgabat"

            i += 1
            strQuestion(i) = "Tuvalu"
            strAnswer(i) = "Funafuti"

            i += 1
            strQuestion(i) = "Uganda"
            strAnswer(i) = "Kampala"

            i += 1
            strQuestion(i) = "Ukraine"
            strAnswer(i) = "Kiev"

            i += 1
            strQuestion(i) = "United Arab Emirates"
            strAnswer(i) = "Abu Dhabi"

            i += 1
            strQuestion(i) = "United Kingdom"
            strAnswer(i) = "London"

            i += 1
            strQuestion(i) = "United States"
            ' The comma is part of the stored answer text, not a separator between two values.
            strAnswer(i) = "Washington, DC"

            i += 1
            strQuestion(i) = "Uruguay"
            strAnswer(i) = "Montevideo"

            i += 1
            strQuestion(i) = "Uzbekistan"
            strAnswer(i) = "Tashkent"

            i += 1
            strQuestion(i) = "Vanuata"
            strAnswer(i) = "Port-Vila"

            i += 1
            strQuestion(i) = "Venezuela"
            strAnswer(i) = "Caracas"

            i += 1
            strQuestion(i) = "Vietnam"
            strAnswer(i) = "Hanoi"

            i += 1
            strQuestion(i) = "Yemen"
            strAnswer(i) = "Sanaa"

            i += 1
            strQuestion(i) = "Yugoslavia"
            strAnswer(i) = "Belgrade"

            i += 1
            strQuestion(i) = "Zambia"
            strAnswer(i) = "Lusaka"

            i += 1
            strQuestion(i) = "Zimbabwe"
            strAnswer(i) = "Harare"

            i += 1
            ' Index 91. From here the listing steps out of alphabetical order: Lebanon to
            ' Liechtenstein come after Zimbabwe, and then a run starting with Afghanistan carries
            ' on to the end.
            strQuestion(i) = "Lebanon"
            strAnswer(i) = "Beirut"

            i += 1
            strQuestion(i) = "Lesotho"
            strAnswer(i) = "Maseru"

            i += 1
            strQuestion(i) = "Liberia"
            strAnswer(i) = "Monrovia"

            i += 1
            strQuestion(i) = "Libya"
            strAnswer(i) = "Tripoli"

            i += 1
            strQuestion(i) = "Liechtenstein"
            strAnswer(i) = "Vaduz"

            i += 1
            ' Index 96, the first entry of the run that ends with Latvia at index 190.
            strQuestion(i) = "Afghanistan"
            strAnswer(i) = "Kabul"

            i += 1
            strQuestion(i) = "Albania"
            strAnswer(i) = "Tirana"

            i += 1
            strQuestion(i) = "Algeria"
            strAnswer(i) = "Algiers"

            i += 1
            strQuestion(i) = "Andorra"
            strAnswer(i) = "Andorra La Vella"

            i += 1
            strQuestion(i) = "Angola"
            strAnswer(i) = "Luanda"

            i += 1
            strQuestion(i) = "Antigua and Barbuda"
            strAnswer(i) = "St. John's"

            i += 1
            strQuestion(i) = "Argentina"
            strAnswer(i) = "Buenos Aires"

            i += 1
            strQuestion(i) = "Armenia"
            strAnswer(i) = "Yerevan"

            i += 1
            strQuestion(i) = "Australia"
            strAnswer(i) = "Canberra"

            i += 1
            strQuestion(i) = "Austria"
            strAnswer(i) = "Vienna"

            i += 1
            strQuestion(i) = "Azerbaijan"
            strAnswer(i) = "Baku"

            i += 1
            strQuestion(i) = "The Bahamas"
            strAnswer(i) = "Nassau"

            i += 1
            strQuestion(i) = "Bahrain"
            strAnswer(i) = "Manama"

            i += 1
            strQuestion(i) = "Bangladesh"
            strAnswer(i) = "Dhaka"

            i += 1
            strQuestion(i) = "Barbados"
            strAnswer(i) = "Bridgetown"

            i += 1
            strQuestion(i) = "Belarus"
            strAnswer(i) = "Minsk"

            i += 1
            strQuestion(i) = "Belgium"
            strAnswer(i) = "Brussels"

            i += 1
            strQuestion(i) = "Belize"
            strAnswer(i) = "Belmopan"

            i += 1
            strQuestion(i) = "Benin"
            strAnswer(i) = "Porto-Novo"

            i += 1
            strQuestion(i) = "Bhutan"
            strAnswer(i) = "Thimphu"

            i += 1
            strQuestion(i) = "Bolivia"
            strAnswer(i) = "La Paz"

            i += 1
            strQuestion(i) = "Bosnia and Herzegovina"
            strAnswer(i) = "Sarajevo"

            i += 1
            strQuestion(i) = "Botswana"
            strAnswer(i) = "Gaborone"

            i += 1
            strQuestion(i) = "Brazil"
            strAnswer(i) = "Brasilia"

            i += 1
            strQuestion(i) = "Brunei"
            strAnswer(i) = "Bandar Seri Begawan"

            i += 1
            strQuestion(i) = "Bulgaria"
            strAnswer(i) = "Sofia"

            i += 1
            strQuestion(i) = "Burkina Faso"
            strAnswer(i) = "Ouagadougou"

            i += 1
            ' The slash is part of one question string, so this is a single pair. It sits among
            ' the B names rather than with the M names near the top.
            strQuestion(i) = "Myanmar/Burma"
            strAnswer(i) = "Rangoon"

            i += 1
            strQuestion(i) = "Burundi"
            strAnswer(i) = "Bujumbura"

            i += 1
            strQuestion(i) = "Cambodia"
            strAnswer(i) = "Phnom Penh"

            i += 1
            strQuestion(i) = "Cameroon"
            strAnswer(i) = "Yaounde"

            i += 1
            strQuestion(i) = "Canada"
            strAnswer(i) = "Ottawa"

            i += 1
            strQuestion(i) = "Cape Verde"
            strAnswer(i) = "Praia"

            i += 1
            strQuestion(i) = "Central African Republic"
            strAnswer(i) = "Bangui"

            i += 1
            strQuestion(i) = "Chad"
            strAnswer(i) = "N'djamena"

            i += 1
            strQuestion(i) = "Chile"
            strAnswer(i) = "Santiago"

            i += 1
            strQuestion(i) = "China"
            strAnswer(i) = "Beijing"

            i += 1
            strQuestion(i) = "Colombia"
            strAnswer(i) = "Bogota"

            i += 1
            strQuestion(i) = "Comoros"
            strAnswer(i) = "Moroni"

            i += 1
            strQuestion(i) = "Democratic Republic of the Congo"
            strAnswer(i) = "Kinshasa"

            i += 1
            strQuestion(i) = "Republic of the Congo"
            strAnswer(i) = "Brazzaville"

            i += 1
            strQuestion(i) = "Costa Rica"
            strAnswer(i) = "San Jose"

            i += 1
            strQuestion(i) = "Cote D'Ivoire"
            strAnswer(i) = "Yamoussoukro"

            i += 1
            strQuestion(i) = "Croatia"
            strAnswer(i) = "Zagreb"

            i += 1
            strQuestion(i) = "Cuba"
            strAnswer(i) = "Havana"

            i += 1
            strQuestion(i) = "Cyprus"
            strAnswer(i) = "Nicosia"

            i += 1
            strQuestion(i) = "Czech Republic"
            strAnswer(i) = "Prague"

            i += 1
            strQuestion(i) = "Denmark"
            strAnswer(i) = "Copenhagen"

            i += 1
            strQuestion(i) = "Djibouti"
            strAnswer(i) = "Djibouti"

            i += 1
            strQuestion(i) = "Dominica"
            strAnswer(i) = "Roseau"

            i += 1
            strQuestion(i) = "Dominican Republic"
            strAnswer(i) = "Santa Domingo"

            i += 1
            strQuestion(i) = "Ecuador"
            strAnswer(i) = "Quito"

            i += 1
            strQuestion(i) = "Eqypt"
            strAnswer(i) = "Cairo"

            i += 1
            strQuestion(i) = "El Salvador"
            strAnswer(i) = "San Salvador"

            i += 1
            strQuestion(i) = "Equatorial Guinea"
            strAnswer(i) = "Malabo"

            i += 1
            strQuestion(i) = "Eritrea"
            strAnswer(i) = "Asmara"

            i += 1
            strQuestion(i) = "Estonia"
            strAnswer(i) = "Tallinn"

            i += 1
            strQuestion(i) = "Ethiopia"
            strAnswer(i) = "Addis Ababa"

            i += 1
            strQuestion(i) = "Fiji"
            strAnswer(i) = "Suva"

            i += 1
            strQuestion(i) = "Finland"
            strAnswer(i) = "Helsinki"

            i += 1
            strQuestion(i) = "France"
            strAnswer(i) = "Paris"

            i += 1
            strQuestion(i) = "Gabon"
            strAnswer(i) = "Libreville"

            i += 1
            strQuestion(i) = "The Gambia"
            strAnswer(i) = "Banjul"

            i += 1
            strQuestion(i) = "Georgia"
            strAnswer(i) = "T'bilisi"

            i += 1
            strQuestion(i) = "Germany"
            strAnswer(i) = "Berlin"

            i += 1
            strQuestion(i) = "Ghana"
            strAnswer(i) = "Accra"

            i += 1
            strQuestion(i) = "Greece"
            strAnswer(i) = "Athens"

            i += 1
            strQuestion(i) = "Grenada"
            strAnswer(i) = "St. George's"

            i += 1
            strQuestion(i) = "Guatemala"
            strAnswer(i) = "Guatemala"

            i += 1
            strQuestion(i) = "Guinea"
            strAnswer(i) = "Conakry"

            i += 1
            strQuestion(i) = "Guinea-Bissau"
            strAnswer(i) = "Bissau"

            i += 1
            strQuestion(i) = "Guyana"
            strAnswer(i) = "Georgetown"

            i += 1
            strQuestion(i) = "Haiti"
            strAnswer(i) = "Port-au-Prince"

            i += 1
            strQuestion(i) = "Honduras"
            strAnswer(i) = "Tegucigalpa"

            i += 1
            strQuestion(i) = "Hungary"
            strAnswer(i) = "Budapest"

            i += 1
            strQuestion(i) = "Iceland"
            strAnswer(i) = "Reykjavik"

            i += 1
            strQuestion(i) = "India"
            strAnswer(i) = "New Delhi"

            i += 1
            strQuestion(i) = "Indonesia"
            strAnswer(i) = "Jakarta"

            i += 1
            strQuestion(i) = "Iran"
            strAnswer(i) = "Tehran"

            i += 1
            strQuestion(i) = "Iraq"
            strAnswer(i) = "Baghdad"

            i += 1
            strQuestion(i) = "Ireland"
            strAnswer(i) = "Dublin"

            i += 1
            strQuestion(i) = "Israel"
            strAnswer(i) = "Jerusalem"

            i += 1
            strQuestion(i) = "Italy"
            strAnswer(i) = "Rome"

            i += 1
            strQuestion(i) = "Jamaica"
            strAnswer(i) = "Kingston"

            i += 1
            strQuestion(i) = "Japan"
            strAnswer(i) = "Tokyo"

            i += 1
            strQuestion(i) = "Jordan"
            strAnswer(i) = "Amman"

            i += 1
            strQuestion(i) = "Kazakhstan"
            strAnswer(i) = "Astana"

            i += 1
            strQuestion(i) = "Kenya"
            strAnswer(i) = "Nairobi"

            i += 1
            strQuestion(i) = "Kiribati"
            strAnswer(i) = "Tarawa"

            i += 1
            strQuestion(i) = "North Korea"
            strAnswer(i) = "P'yongyang"

            i += 1
            strQuestion(i) = "South Korea"
            strAnswer(i) = "Seoul"

            i += 1
            strQuestion(i) = "Kuwait"
            strAnswer(i) = "Kuwait"

            i += 1
            strQuestion(i) = "Kyrgyzstan"
            strAnswer(i) = "Bishkek"

            i += 1
            strQuestion(i) = "Laos"
            strAnswer(i) = "Vientiane"

            i += 1
            ' The last assignment, at index 190. One more pair added after it would land at 191,
            ' the highest index the arrays allow. A pair beyond that would raise
            ' IndexOutOfRangeException, which the Catch below receives.
            strQuestion(i) = "Latvia"
            strAnswer(i) = "Riga"

        Catch ex As Exception
            ' Hands any failure during table loading to the same handler that GetVocabData uses,
            ' with the same module name and the same third argument of 0.
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub
#End Region

End Module
