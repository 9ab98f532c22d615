Option Explicit On
Option Strict On
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.Extensions
Imports PELTALIN.StatisticalAnalysis
Imports PELTALIN.ClassLibrary.SpatialLibrary
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports DBModule = PELTALIN.DataAccessModule.DBModule
Imports utilitiesModule = PELTALIN.Utilities.utilitiesModule
Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region "Private Members"

#End Region

#Region "Methods"
        ''' <summary>
        ''' Fills _VariantLocation with one list of location entries per growth-model variant. It
        ''' only adds and never clears. Because Dictionary.Add throws on an existing key, a second
        ''' call on the same dictionary fails at "AK" and leaves every entry from the first call as
        ''' it was.
        ''' </summary>
        Private Sub LoadFVSVariantLocationDictionary()
            ' Each variant gets its own List instance, and the dictionary stores a reference to
            ' it. Changing a list taken from _VariantLocation therefore changes what every later
            ' lookup of that variant returns.
            Dim AKLocationsList As New List(Of String)
            ' All twenty-four lists are created before the Try. If an Add fails partway, the lists
            ' after that point stay filled in or empty but are never stored, and they are dropped
            ' when the method returns. Only lists already passed to _VariantLocation.Add outlive
            ' the call.
            Dim BMLocationsList As New List(Of String)
            Dim CAR5LocationsList As New List(Of String)
            Dim CAR6LocationsList As New List(Of String)
            Dim CILocationsList As New List(Of String)
            Dim CR2LocationsList As New List(Of String)
            Dim CR3LocationsList As New List(Of String)
            Dim CSLocationsList As New List(Of String)
            Dim ECLocationsList As New List(Of String)
            Dim EMLocationsList As New List(Of String)
            Dim KTLocationsList As New List(Of String)
            Dim LSLocationsList As New List(Of String)
            Dim NCR5LocationsList As New List(Of String)
            Dim NCR6LocationsList As New List(Of String)
            Dim NELocationsList As New List(Of String)
            Dim IELocationsList As New List(Of String)
            Dim PNLocationsList As New List(Of String)
            Dim SNLocationsList As New List(Of String)
            Dim SOR5LocationsList As New List(Of String)
            Dim SOR6LocationsList As New List(Of String)
            Dim TTLocationsList As New List(Of String)
            Dim UTLocationsList As New List(Of String)
            Dim WCLocationsList As New List(Of String)
            Dim WSLocationsList As New List(Of String)

            ' A single Try covers every variant. If any Add fails partway, the variants added
            ' before it stay in the dictionary and none after it are added.
            Try
                ' Each entry is "code - name", with the code in front. Codes are three digits for
                ' most variants and five digits for the KT district entries and all SN entries, so
                ' parsing must not assume a fixed width.
                AKLocationsList.Add("701 - British Columbia / Makah Indian Reservation")
                ' AK mixes code widths in one list: 701 has three digits while 1002 through 1005
                ' have four. Taking a fixed three leading characters would turn "1002 - Tongass:
                ' Stikine area" into "100", so reading up to the first " - " is what keeps the
                ' whole code.
                AKLocationsList.Add("1002 - Tongass: Stikine area")
                AKLocationsList.Add("1003 - Tongass: Chatham area")
                AKLocationsList.Add("1004 - Chugach National Forest")
                AKLocationsList.Add("1005 - Tongass: Ketchikan area")
                ' "AK" is the first key added. On a repeated call, this is the Add that throws,
                ' before any other list is touched.
                _VariantLocation.Add("AK", AKLocationsList)

                ' BM holds four 6xx entries. Like every list here, entries stay in the order they
                ' are added and nothing in this method sorts them, so any sorted display has to
                ' sort for itself.
                BMLocationsList.Add("604 - Malheur")
                BMLocationsList.Add("607 - Ochoco")
                BMLocationsList.Add("614 - Umatilla")
                BMLocationsList.Add("616 - Wallowa-Whitman")
                _VariantLocation.Add("BM", BMLocationsList)

                ' The same code can carry different text in different variants. 505 is spelled one
                ' way here and in SO-Region 5 and another way in NC-Region 5, so matching entries
                ' across keys by the full string can fail even where the leading code agrees.
                CAR5LocationsList.Add("505 - Klammath")
                ' This entry and "511 - Plumas   " end in padding spaces, so the stored string is
                ' longer than its visible text. "506 - Lassen  " compared by = with SO-Region 5's
                ' "506 - Lassen" is False unless both sides are trimmed.
                CAR5LocationsList.Add("506 - Lassen  ")
                CAR5LocationsList.Add("508 - Mendocino")
                CAR5LocationsList.Add("511 - Plumas   ")
                CAR5LocationsList.Add("514 - Shasta-Trinity")
                ' Some variants are split by region and stored under keys such as "CA-Region 5"
                ' and "CA-Region 6". No plain "CA", "CR", "NC" or "SO" key is added, so lookups
                ' must use the full region key.
                _VariantLocation.Add("CA-Region 5", CAR5LocationsList)

                ' CA-Region 6 is the shortest list, with two entries. 610 appears again under WC
                ' with the same text, and 611 appears again under NC-Region 6.
                CAR6LocationsList.Add("610 - Rogue River")
                CAR6LocationsList.Add("611 - Siskiyou")
                _VariantLocation.Add("CA-Region 6", CAR6LocationsList)

                ' CI starts with 117 and then continues with 4xx codes, so the codes in one list
                ' need not share a leading digit.
                CILocationsList.Add("117 - Nez Perce")
                CILocationsList.Add("402 - Boise")
                CILocationsList.Add("406 - Challis")
                CILocationsList.Add("412 - Payette")
                CILocationsList.Add("413 - Salmon")
                CILocationsList.Add("414 - Sawtooth")
                _VariantLocation.Add("CI", CILocationsList)

                ' CR-Region 2 has twelve entries from 202 to 215, with 205 and 208 absent. The
                ' codes therefore cannot be generated from a range or used as list positions.
                CR2LocationsList.Add("202 - Bighorn")
                CR2LocationsList.Add("203 - Black Hills")
                ' Names can contain commas, as here and in "210 - Arapaho, Roosevelt". Treating an
                ' entry as comma-separated text would split one location into several pieces.
                CR2LocationsList.Add("204 - Grand Mesa, Uncompahgre, Gunnison")
                CR2LocationsList.Add("206 - Medicine Bow")
                CR2LocationsList.Add("207 - Nebraska")
                CR2LocationsList.Add("209 - Rio Grande")
                CR2LocationsList.Add("210 - Arapaho, Roosevelt")
                CR2LocationsList.Add("211 - Routt")
                CR2LocationsList.Add("212 - Pike, San Isabel")
                CR2LocationsList.Add("213 - San Juan")
                CR2LocationsList.Add("214 - Shoshone")
                CR2LocationsList.Add("215 - White River")
                _VariantLocation.Add("CR-Region 2", CR2LocationsList)

                ' CR-Region 3 has eleven entries from 301 to 312, with 311 absent. Its last entry,
                ' "312 - Tonto ", ends in a trailing space.
                CR3LocationsList.Add("301 - Apache, Sitgreaves")
                CR3LocationsList.Add("302 - Carson")
                CR3LocationsList.Add("303 - Cibola")
                CR3LocationsList.Add("304 - Coconino")
                CR3LocationsList.Add("305 - Coronado")
                CR3LocationsList.Add("306 - Gila")
                CR3LocationsList.Add("307 - Kaibab")
                CR3LocationsList.Add("308 - Lincoln")
                CR3LocationsList.Add("309 - Prescott")
                CR3LocationsList.Add("310 - Sante Fe")
                CR3LocationsList.Add("312 - Tonto ")
                _VariantLocation.Add("CR-Region 3", CR3LocationsList)

                ' CS has only three entries: 905, 908 and 911. Nothing in this method sets a
                ' minimum list length, and the smallest list, CA-Region 6, has two.
                CSLocationsList.Add("905 - Mark Twain")
                CSLocationsList.Add("908 - Shawnee")
                CSLocationsList.Add("911 - Hoosier")
                _VariantLocation.Add("CS", CSLocationsList)

                ' EC and WC both list 603 and 606 under the same names. EC's 606, 608 and 617,
                ' however, carry long runs of trailing spaces, so the two variants' 606 strings
                ' are not equal.
                ECLocationsList.Add("603 - Gifford Pinchot")
                ECLocationsList.Add("606 - Mount Hood     ")
                ECLocationsList.Add("608 - Okanogan       ")
                ECLocationsList.Add("617 - Wenatchee      ")
                ' 608 and 699 both name Okanogan. In the text only the parenthesised part tells
                ' them apart, while the codes differ outright.
                ECLocationsList.Add("699 - Okanogan (Tonasket RD)")
                _VariantLocation.Add("EC", ECLocationsList)

                ' In EM, 108, 109, 111 and 112 are padded with trailing spaces and 102 and 115 are
                ' not, so entry lengths vary within a single list.
                EMLocationsList.Add("102 - Beaverhead")
                EMLocationsList.Add("108 - Custer    ")
                EMLocationsList.Add("109 - Deerlodge ")
                EMLocationsList.Add("111 - Gallatin  ")
                EMLocationsList.Add("112 - Helena    ")
                EMLocationsList.Add("115 - Lewis and Clark")
                _VariantLocation.Add("EM", EMLocationsList)

                ' The KT list holds five-digit district entries followed by three-digit forest
                ' entries. A List keeps insertion order, so callers see the district entries
                ' first.
                KTLocationsList.Add("10406 - Idaho Panhandle NF, Cabinet-Sandpoint")
                ' In the shown entries, the first three digits of a district code match a forest
                ' code listed under IE. The 104xx entries name Idaho Panhandle NF, 110xx name
                ' Flathead NF and 114xx name Kootenai NF, matching IE's 104, 110 and 114.
                KTLocationsList.Add("10407 - Idaho Panhandle NF, Bonners Ferry")
                KTLocationsList.Add("11001 - Flathead NF, Swan Lake Island")
                KTLocationsList.Add("11008 - Flathead NF, Tally Lake")
                KTLocationsList.Add("11401 - Kootenai NF, Rexford")
                KTLocationsList.Add("11402 - Kootenai NF, Yaak District")
                KTLocationsList.Add("11403 - Kootenai NF, Fortine District")
                KTLocationsList.Add("11404 - Kootenai NF, Troy District")
                KTLocationsList.Add("11405 - Kootenai NF, Libby District")
                KTLocationsList.Add("11406 - Kootenai NF, Fisher River")
                ' KT shares 103, 105, 106, 113, 116, 117, 118 and 621 with IE, each with identical
                ' text. It leaves out IE's 104, 110 and 114 as forest entries and lists their
                ' districts above instead, for 18 entries in all.
                KTLocationsList.Add("103 - Bitterroot")
                KTLocationsList.Add("105 - Clearwater")
                ' "Coeur d'Alene" contains an apostrophe. Any place that embeds an entry inside
                ' single-quoted text, such as a SQL literal, has to escape it.
                KTLocationsList.Add("106 - Coeur d'Alene")
                KTLocationsList.Add("113 - Kaniksu")
                KTLocationsList.Add("116 - Lolo")
                ' "117 - Nez Perce" also appears under CI and IE. A code is unique only within one
                ' variant, so a code alone cannot identify the variant.
                KTLocationsList.Add("117 - Nez Perce")
                KTLocationsList.Add("118 - St. Joe")
                KTLocationsList.Add("621 - Colville")
                _VariantLocation.Add("KT", KTLocationsList)

                ' LS has eight entries. 913 names a combined forest whose two parts also appear
                ' alone as 902 and 906, so these are three separate entries and not duplicates.
                LSLocationsList.Add("902 - Chequamegon")
                LSLocationsList.Add("903 - Chippewa")
                LSLocationsList.Add("904 - Huron-Manistee")
                LSLocationsList.Add("906 - Nicolet")
                LSLocationsList.Add("907 - Ottawa")
                LSLocationsList.Add("909 - Superior")
                LSLocationsList.Add("910 - Hiawatha")
                LSLocationsList.Add("913 - Chequamegon-Nicolet")
                _VariantLocation.Add("LS", LSLocationsList)

                ' NC-Region 5 and NC-Region 6 share only 800. 505 and 514 also appear under
                ' CA-Region 5, where 514 is written identically and 505 is not.
                NCR5LocationsList.Add("505 - Klamath")
                NCR5LocationsList.Add("510 - Six Rivers")
                NCR5LocationsList.Add("514 - Shasta-Trinity")
                NCR5LocationsList.Add("705 - Hoopa Indian Reservation")
                NCR5LocationsList.Add("800 - Simpson Timber")
                _VariantLocation.Add("NC-Region 5", NCR5LocationsList)

                NCR6LocationsList.Add("611 - Siskiyou")
                ' Code 701 stands for different units under different keys: "British Columbia /
                ' Makah Indian Reservation" in AK, "BLM Lakeview" here, and "Industry Lands" in
                ' both SO regions. A code must always be read together with its variant key.
                NCR6LocationsList.Add("701 - BLM Lakeview")
                ' "800 - Simpson Timber" appears under both NC region keys. Under PN, code 800 is
                ' "Quinault Indian Res".
                NCR6LocationsList.Add("800 - Simpson Timber")
                _VariantLocation.Add("NC-Region 6", NCR6LocationsList)

                ' NE uses 914 and then 919 through 922, so codes 915 to 918 are absent.
                NELocationsList.Add("914 - Wayne")
                NELocationsList.Add("919 - Allegheny")
                ' This name contains a second " - ", so splitting on every " - " gives three
                ' parts. Only the first separator divides the code from the name, and the name is
                ' everything after it, here "Green Mountain - Finger Lakes".
                NELocationsList.Add("920 - Green Mountain - Finger Lakes")
                NELocationsList.Add("921 - Monongahela")
                NELocationsList.Add("922 - White Mountain")
                _VariantLocation.Add("NE", NELocationsList)

                ' IE is added after NE, out of alphabetical order. A Dictionary does not sort its
                ' keys, so anything that lists variants alphabetically has to sort the keys
                ' itself.
                IELocationsList.Add("103 - Bitterroot")
                IELocationsList.Add("104 - Idaho Panhandle")
                IELocationsList.Add("105 - Clearwater")
                IELocationsList.Add("106 - Coeur d'Alene")
                IELocationsList.Add("110 - Flathead")
                IELocationsList.Add("113 - Kaniksu")
                IELocationsList.Add("114 - Kootenai")
                IELocationsList.Add("116 - Lolo")
                IELocationsList.Add("117 - Nez Perce")
                IELocationsList.Add("118 - St. Joe")
                IELocationsList.Add("621 - Colville")
                _VariantLocation.Add("IE", IELocationsList)

                PNLocationsList.Add("609 - Olympic")
                PNLocationsList.Add("612 - Siuslaw")
                ' These three PN entries have a tab after the dash instead of a space. Anything
                ' that splits entries on " - " will not separate the code from the name for 708,
                ' 709 and 712.
                PNLocationsList.Add("708 -" & vbTab & "BLM Salem Admin Unit")
                ' The tab changes only separator-based splitting. Reading the leading run of
                ' digits still gives 708, 709 and 712, and in every entry of this method the code
                ' is a run of digits followed by a space.
                PNLocationsList.Add("709 -" & vbTab & "BLM Eugene Admin Unit")
                PNLocationsList.Add("712 -" & vbTab & "BLM Coos Bay Admin Unit")
                PNLocationsList.Add("800 - Quinault Indian Res")
                _VariantLocation.Add("PN", PNLocationsList)

                ' SN codes are five digits, and the first three digits group the units by forest.
                ' For example, 80101 through 80107 are all "NF Alabama", and 80211 through 80217
                ' are all "Daniel Boone".
                SNLocationsList.Add("80101 - NF Alabama - Bankhead")
                ' Split at the first " - ", "80101 - NF Alabama - Bankhead" gives code 80101 and
                ' name "NF Alabama - Bankhead". Forest and unit are separated by a second " - ",
                ' and some units, such as Conecuh here, carry trailing spaces.
                SNLocationsList.Add("80103 - NF Alabama - Conecuh ")
                SNLocationsList.Add("80104 - NF Alabama - Oakmulgee")
                SNLocationsList.Add("80105 - NF Alabama - Shoal Creek")
                SNLocationsList.Add("80106 - NF Alabama - Talledega")
                SNLocationsList.Add("80107 - NF Alabama - Tuskegee")
                SNLocationsList.Add("80211 - Daniel Boone - Morehead")
                SNLocationsList.Add("80212 - Daniel Boone - Stanton")
                SNLocationsList.Add("80213 - Daniel Boone - Berea ")
                SNLocationsList.Add("80214 - Daniel Boone - London")
                SNLocationsList.Add("80215 - Daniel Boone - Somerset")
                SNLocationsList.Add("80216 - Daniel Boone - Stearns")
                SNLocationsList.Add("80217 - Daniel Boone - Redbird")
                SNLocationsList.Add("80301 - Chattahoochee-Oconee - Armuchee")
                SNLocationsList.Add("80302 - Chattahoochee-Oconee - Toccoa")
                SNLocationsList.Add("80304 - Chattahoochee-Oconee - Brasstown")
                SNLocationsList.Add("80305 - Chattahoochee-Oconee - Tallulah")
                SNLocationsList.Add("80306 - Chattahoochee-Oconee - Chattooga")
                SNLocationsList.Add("80307 - Chattahoochee-Oconee - Cohutta")
                SNLocationsList.Add("80308 - Chattahoochee-Oconee - Oconee")
                SNLocationsList.Add("80401 - Cherokee - Hiwassee")
                SNLocationsList.Add("80402 - Cherokee - Nolichucky")
                SNLocationsList.Add("80403 - Cherokee - Ocoee")
                SNLocationsList.Add("80404 - Cherokee - Tellico")
                SNLocationsList.Add("80405 - Cherokee - Unaka")
                SNLocationsList.Add("80406 - Cherokee - Watuga")
                SNLocationsList.Add("80501 - NF Florida - Apalachicola")
                SNLocationsList.Add("80502 - NF Florida - Lake George")
                SNLocationsList.Add("80504 - NF Florida - Osceola")
                SNLocationsList.Add("80505 - NF Florida - Seminole")
                SNLocationsList.Add("80506 - NF Florida - Wakulla")
                SNLocationsList.Add("80601 - Kisatchie - Catahoula")
                SNLocationsList.Add("80602 - Kisatchie - Calcasieu")
                SNLocationsList.Add("80603 - Kisatchie - Kisatchie")
                SNLocationsList.Add("80604 - Kisatchie - Winn")
                SNLocationsList.Add("80605 - Kisatchie - Caney")
                SNLocationsList.Add("80701 - NF Mississippi - Bienville")
                SNLocationsList.Add("80702 - NF Mississippi - Desoto")
                SNLocationsList.Add("80704 - NF Mississippi - Homochitto")
                SNLocationsList.Add("80705 - NF Mississippi - Chickasawhay")
                SNLocationsList.Add("80706 - NF Mississippi - Delta")
                SNLocationsList.Add("80707 - NF Mississippi - Holly Springs")
                ' Tombigbee's 80717 follows 80707. Within one forest the unit numbers are sparse,
                ' so a neighbouring code cannot be inferred from the one before it.
                SNLocationsList.Add("80717 - NF Mississippi - Tombigbee")
                SNLocationsList.Add("80801 - Washington/Jefferson - Deerfield")
                SNLocationsList.Add("80802 - Washington/Jefferson - Dry River")
                SNLocationsList.Add("80803 - Washington/Jefferson - James River")
                SNLocationsList.Add("80804 - Washington/Jefferson - Lee")
                SNLocationsList.Add("80805 - Washington/Jefferson - Pedlar")
                SNLocationsList.Add("80806 - Washington/Jefferson - Warm Springs")
                SNLocationsList.Add("80811 - Washington/Jefferson - Blacksburg")
                SNLocationsList.Add("80812 - Washington/Jefferson - Clinch")
                SNLocationsList.Add("80813 - Washington/Jefferson - Glenwood")
                SNLocationsList.Add("80814 - Washington/Jefferson - Mt. Rogers")
                SNLocationsList.Add("80815 - Washington/Jefferson - New Castle")
                SNLocationsList.Add("80816 - Washington/Jefferson - Wythe")
                ' Quachita has twelve units, 80901 through 80912, with none missing. This is the
                ' longest unbroken run in SN, and several of its names are padded with trailing
                ' spaces.
                SNLocationsList.Add("80901 - Quachita - Choctaw")
                SNLocationsList.Add("80902 - Quachita - Caddo ")
                SNLocationsList.Add("80903 - Quachita - Cold Springs")
                SNLocationsList.Add("80904 - Quachita - Fourche     ")
                SNLocationsList.Add("80905 - Quachita - Jessieville")
                SNLocationsList.Add("80906 - Quachita - Kiamichi")
                SNLocationsList.Add("80907 - Quachita - Mena    ")
                SNLocationsList.Add("80908 - Quachita - Oden    ")
                SNLocationsList.Add("80909 - Quachita - Poteau  ")
                SNLocationsList.Add("80910 - Quachita - Womble  ")
                SNLocationsList.Add("80911 - Quachita - Winona  ")
                SNLocationsList.Add("80912 - Quachita - Tiak    ")
                ' Names include "&" here and "/" in the Washington/Jefferson and Caddo/LBJ
                ' entries. These characters reach any consumer exactly as written.
                SNLocationsList.Add("81001 - Ozark & St. Francis - Sylamore")
                SNLocationsList.Add("81002 - Ozark & St. Francis - Buffalo ")
                SNLocationsList.Add("81003 - Ozark & St. Francis - Bayou   ")
                SNLocationsList.Add("81004 - Ozark & St. Francis - Pleasant Hill")
                SNLocationsList.Add("81005 - Ozark & St. Francis - Boston Mountain")
                SNLocationsList.Add("81006 - Ozark & St. Francis - Magazine   ")
                SNLocationsList.Add("81007 - Ozark & St. Francis - St. Francis")
                SNLocationsList.Add("81102 - NF North Carolina - Cheoah  ")
                SNLocationsList.Add("81103 - NF North Carolina - Croatan ")
                SNLocationsList.Add("81104 - NF North Carolina - Appalachian")
                SNLocationsList.Add("81105 - NF North Carolina - Grandfather")
                SNLocationsList.Add("81106 - NF North Carolina - Highlands")
                SNLocationsList.Add("81107 - NF North Carolina - Pisgah   ")
                SNLocationsList.Add("81109 - NF North Carolina - Tusquitee")
                SNLocationsList.Add("81110 - NF North Carolina - Uwharrie ")
                SNLocationsList.Add("81111 - NF North Carolina - Wayah ")
                SNLocationsList.Add("81201 - Francis Marion & Sumter - Enoree")
                SNLocationsList.Add("81202 - Francis Marion & Sumter - Andrew Pickens")
                SNLocationsList.Add("81203 - Francis Marion & Sumter - Long Cane")
                SNLocationsList.Add("81205 - Francis Marion & Sumter - Francis Marion")
                SNLocationsList.Add("81301 - NF Texas - Angelina")
                SNLocationsList.Add("81303 - NF Texas - Davy Crockett")
                SNLocationsList.Add("81304 - NF Texas - Sam Houston")
                SNLocationsList.Add("81307 - NF Texas - Sabine")
                SNLocationsList.Add("81308 - NF Texas - Caddo/LBJ")
                ' At 92 entries SN is by far the largest list, well beyond KT's 18, which is the
                ' next largest.
                _VariantLocation.Add("SN", SNLocationsList)

                ' SO-Region 5 and SO-Region 6 each end with "701 - Industry Lands", written
                ' identically, so that one string appears in both region lists.
                SOR5LocationsList.Add("505 - Klammath")
                SOR5LocationsList.Add("506 - Lassen")
                SOR5LocationsList.Add("509 - Modoc")
                SOR5LocationsList.Add("511 - Plumas")
                SOR5LocationsList.Add("701 - Industry Lands")
                _VariantLocation.Add("SO-Region 5", SOR5LocationsList)

                ' Apart from 701, SO-Region 6 shares no codes with SO-Region 5: 601, 602 and 620
                ' appear only here.
                SOR6LocationsList.Add("601 - Deschutes")
                SOR6LocationsList.Add("602 - Fremont")
                SOR6LocationsList.Add("620 - Winema")
                SOR6LocationsList.Add("701 - Industry Lands")
                _VariantLocation.Add("SO-Region 6", SOR6LocationsList)

                ' TT's four codes, 403, 405, 415 and 416, appear under neither UT nor CI, even
                ' though all three variants use 4xx codes.
                TTLocationsList.Add("403 - Bridger")
                TTLocationsList.Add("405 - Caribou")
                TTLocationsList.Add("415 - Targhee")
                TTLocationsList.Add("416 - Tetons")
                _VariantLocation.Add("TT", TTLocationsList)

                ' UT has six entries. Codes within a list need not be consecutive: 401 is followed
                ' by 407.
                UTLocationsList.Add("401 - Ashley")
                UTLocationsList.Add("407 - Dixie")
                UTLocationsList.Add("408 - Fishlake")
                UTLocationsList.Add("410 - Manti-La Sal")
                UTLocationsList.Add("418 - Uinta")
                UTLocationsList.Add("419 - Wasatch-Cache")
                _VariantLocation.Add("UT", UTLocationsList)

                ' WC has ten entries: six 6xx forests followed by four 7xx BLM units.
                WCLocationsList.Add("603 - Gifford Pinchot")
                WCLocationsList.Add("605 - Mt. Baker-Snoqualmie")
                WCLocationsList.Add("606 - Mount Hood")
                WCLocationsList.Add("610 - Rogue River")
                WCLocationsList.Add("615 - Umpqua")
                WCLocationsList.Add("618 - Willamette")
                ' PN's 708 and 709 differ from these in both separator and name text, so the same
                ' code read from PN and from WC gives different strings.
                WCLocationsList.Add("708 - BLM Salem ADU")
                WCLocationsList.Add("709 - BLM Eugene ADU")
                WCLocationsList.Add("710 - BLM Roseburg ADU")
                WCLocationsList.Add("711 - BLM Medford/Lakeview ADU")
                _VariantLocation.Add("WC", WCLocationsList)

                ' 511 appears under WS, CA-Region 5 and SO-Region 5, and it is padded with spaces
                ' only in CA-Region 5.
                WSLocationsList.Add("503 - Eldorado")
                WSLocationsList.Add("511 - Plumas")
                WSLocationsList.Add("513 - Sequoia")
                WSLocationsList.Add("515 - Sierra")
                WSLocationsList.Add("516 - Stanislaus")
                WSLocationsList.Add("517 - Tahoe")
                ' WS is the last key added. Reaching this Add without an exception means all
                ' twenty-four keys are present.
                _VariantLocation.Add("WS", WSLocationsList)

            Catch ex As Exception
                ' The exception is logged and not rethrown. The caller carries on with whatever
                ' variants were added before the failure, which may be none.
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class
End Namespace
