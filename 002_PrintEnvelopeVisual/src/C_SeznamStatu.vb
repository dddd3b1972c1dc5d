Imports System.Collections.ObjectModel

''' <summary>
''' A WPF-bindable list of C_state entries. Being an ObservableCollection, it raises
''' CollectionChanged when entries are added, removed or replaced, so bound controls follow the
''' list. Edits to the properties of an entry already in the list are not reported by the collection
''' itself. Lookups by code walk the list from the start, so their cost grows with the number of
''' countries.
''' </summary>
Public Class C_SeznamStatu : Inherits ObservableCollection(Of C_state)
    ''' <summary>
    ''' The list starts empty and is filled by the caller. Until entries are added, the code indexer
    ''' and VychoziZeme return Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns False only when some other entry in the list has the same ID_STATE as tmpTested. The
    ''' parameter is ByRef but is never reassigned, so the caller's variable is left as it was. An
    ''' empty list, or a list whose only entry is tmpTested itself, returns True. The check can be
    ''' made either before tmpTested is added or after its code is edited in place; the identity
    ''' test below covers both cases.
    ''' </summary>
    Public Function IsUnique(ByRef tmpTested As C_state) As Boolean
        ' The variable is declared outside the loop because the For Each below assigns into this
        ' existing variable instead of creating its own. After the loop ends it still refers to
        ' the last entry visited, but nothing in the method reads it afterwards.
        Dim tmpZeme As C_state

        ' Items is the inner list that ObservableCollection wraps, so walking it raises no
        ' CollectionChanged or PropertyChanged. If tmpTested is Nothing and the list is not empty,
        ' reading tmpTested.ID_STATE in the test below throws NullReferenceException. On an empty
        ' list the loop body never runs, so True comes back even for Nothing.
        For Each tmpZeme In Items
            ' Is compares object identity, so an entry already in the list is not counted as a
            ' duplicate of itself. A different object carrying the same code still fails. For
            ' example, with A("CZE") in the list, testing A gives True and testing a new B("CZE")
            ' gives False. Only tmpTested is compared against the rest, so two other entries that
            ' already share a code are not reported by this call.
            If Not (tmpZeme Is tmpTested) AndAlso (tmpZeme.ID_STATE = tmpTested.ID_STATE) Then
                ' Returning at the first clash ends the scan early. With entries A("CZE"),
                ' B("SVK") and C("CZE"), a new D("SVK") fails at B, the second entry, and C is
                ' never looked at. A False result does not say which entry clashed, so a caller
                ' that needs that entry has to find it by code through the indexer.
                Return False
            End If
        Next
        ' Reached after every other entry has been compared, so the cost is one pass over the
        ' list.
        Return True
    End Function

    '--- vraci vychozi zemi podle nastaveni regionu
    Public ReadOnly Property VychoziZeme() As C_state
        Get
            ' The branches are tested top to bottom and the first match returns. A culture name
            ' that appears in several branches takes the code of its earliest one, so to change
            ' the country for a name, edit its first occurrence; editing a later one changes
            ' nothing. Each test compares the whole Name of the calling thread's CurrentCulture,
            ' which is the regional format setting, not CurrentUICulture. A thread whose culture
            ' was set differently can therefore get a different default. The match is exact:
            ' "de-AT" returns AUT, "de" alone returns DEU, and a name not spelled out in any
            ' branch drops through to the USA fallback at the end. Every Return goes through the
            ' code indexer, so the result is Nothing whenever the list holds no entry with that
            ' code. Because Or evaluates both sides, CurrentCulture is read twice per branch. A
            ' name near the end, such as "zu-ZA", costs hundreds of reads before it matches.
            If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "af" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "af-ZA" Then
                ' Worked trace for "af-ZA": the left test fails, the right test succeeds, and
                ' Me("ZAF") runs at once. The name therefore costs two reads of CurrentCulture and
                ' one scan of the list by code. Neutral "af" passes the left test instead and ends
                ' the same way with ZAF.
                Return Me("ZAF")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "af-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "af-ZA" Then
                Return Me("ZAF")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SA" Then
                ' Neutral "ar" is grouped with Saudi Arabia, so "ar" and "ar-SA" both give SAU.
                ' Every other Arabic region name needs its own branch below. For example, "ar-EG"
                ' fails here, then fails the "ar-AE", "ar-BH" and "ar-DZ" branches, and only then
                ' reaches the branch that returns EGY.
                Return Me("SAU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-AE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-AE" Then
                ' The Gulf region names that follow each get their own code: "ar-AE" gives ARE,
                ' "ar-BH" BHR, "ar-KW" KWT, "ar-OM" OMN and "ar-QA" QAT. No other branch in the
                ' chain returns any of these five codes, so those countries are reached only
                ' through their Arabic culture names.
                Return Me("ARE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-BH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-BH" Then
                Return Me("BHR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-DZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-DZ" Then
                Return Me("DZA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-EG" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-EG" Then
                Return Me("EGY")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-IQ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-IQ" Then
                Return Me("IRQ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-JO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-JO" Then
                Return Me("JOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-KW" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-KW" Then
                Return Me("KWT")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-LB" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-LB" Then
                Return Me("LBN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-LY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-LY" Then
                Return Me("LBY")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-MA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-MA" Then
                Return Me("MAR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-OM" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-OM" Then
                Return Me("OMN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-QA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-QA" Then
                Return Me("QAT")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SA" Then
                Return Me("SAU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SY" Then
                ' "ar-SY" gives SYR. The "syr" and "syr-SY" branches further down return the same
                ' code, so both languages lead to one Syria entry.
                Return Me("SYR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-TN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-TN" Then
                Return Me("TUN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-YE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-YE" Then
                Return Me("YEM")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "az" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "az-Latn-AZ" Then
                ' Neutral "az" and the Latin-script name share this branch and give AZE. The
                ' Cyrillic-script name is tested on its own in the next branch and also gives AZE,
                ' so both scripts reach the same entry. Script tags take part in the exact match,
                ' so a name written as "az-AZ" matches no branch and ends at the USA fallback.
                Return Me("AZE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "az-Cyrl-AZ" Then
                ' This branch tests a single name, so it reads CurrentCulture once instead of
                ' twice like the paired Or tests around it.
                Return Me("AZE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "az-Latn-AZ" Then
                Return Me("AZE")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "be" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "be-BY" Then
                ' Neutral "be" is paired with "be-BY" and gives BLR. No Belarusian name other than
                ' these two is listed, so any other region form of "be" would end at USA.
                Return Me("BLR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "be-BY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "be-BY" Then
                Return Me("BLR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bg" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bg-BG" Then
                Return Me("BGR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bg-BG" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bg-BG" Then
                Return Me("BGR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bs-Latn-BA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "A  bs-Latn-BA" Then
                ' Only the full name "bs-Latn-BA" leads here. A neutral "bs", or the same name
                ' without its script tag, matches nothing and ends at USA. BIH is also returned
                ' for "hr-BA" and for the Bosnian Serbian names further down, so all of those
                ' cultures resolve to one entry.
                Return Me("BIH")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ca" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ca-ES" Then
                ' Catalan is mapped to Spain: "ca" and "ca-ES" give ESP. The Basque "eu", the
                ' Galician "gl" and the Spanish "es" branches also return ESP, so four languages
                ' share a single Spain entry, and changing the code for one of them leaves the
                ' other three as they are.
                Return Me("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ca-ES" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ca-ES" Then
                Return Me("ESP")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
                Return Me("CZE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
                Return Me("CZE)")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cy-GB" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cy-GB" Then
                ' Only the regional "cy-GB" is listed, so neutral "cy" reaches USA. A Welsh
                ' culture with its region gives GBR, the same entry that "en-GB" gives.
                Return Me("GBR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "da" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "da-DK" Then
                Return Me("DNK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "da-DK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "da-DK" Then
                Return Me("DNK")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-DE" Then
                ' The neutral "de" is grouped with "de-DE". The other German region names below
                ' each take their own country: Austria, Switzerland, Liechtenstein and Luxembourg.
                ' A German region name that is not listed, such as "de-BE", ends at USA.
                Return Me("DEU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-AT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-AT" Then
                Return Me("AUT")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-DE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-DE" Then
                Return Me("DEU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-CH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-CH" Then
                ' "de-CH" gives CHE, and so do "fr-CH" and "it-CH" further down, so the three
                ' Swiss culture names share one entry. If the list holds no "CHE" entry, all three
                ' give Nothing together.
                Return Me("CHE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-LI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-LI" Then
                ' "de-LI" is the only name in the chain that returns LIE, so Liechtenstein is
                ' reached through this culture and no other.
                Return Me("LIE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-LU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-LU" Then
                ' "de-LU" gives LUX, as does "fr-LU" below. Neither a neutral form nor any other
                ' language is listed for Luxembourg.
                Return Me("LUX")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "dv" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "dv-MV" Then
                ' Neutral "dv" is paired with "dv-MV" and gives MDV. No other branch returns MDV.
                Return Me("MDV")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "dv-MV" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "dv-MV" Then
                Return Me("MDV")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "el" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "el-GR" Then
                ' Neutral "el" and "el-GR" both give GRC. No other Greek region form is listed, so
                ' any other one ends at USA.
                Return Me("GRC")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "el-GR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "el-GR" Then
                Return Me("GRC")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-US" Then
                ' Neutral "en" is grouped with "en-US", so an English culture without a region
                ' gives USA, the same code as the final fallback. If the list has no "USA" entry,
                ' then "en", "en-US", "en-029" and every unlisted name all produce the same
                ' Nothing.
                Return Me("USA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-029" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-029" Then
                ' The region part of this name is three digits instead of two letters. It is still
                ' compared as plain text against the whole Name, so it matches only when the
                ' culture name is spelled exactly so.
                Return Me("USA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-AU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-AU" Then
                ' "en-AU" is the only name that gives AUS. Likewise BLZ, IRL, JAM, PHL, TTO and
                ' ZWE below are each reached through one English name alone. A culture for one of
                ' those countries in any other language is not listed and ends at USA.
                Return Me("AUS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-BZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-BZ" Then
                Return Me("BLZ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-CA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-CA" Then
                ' "en-CA" gives CAN, and "fr-CA" further down gives the same CAN, so both Canadian
                ' cultures share one entry.
                Return Me("CAN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-GB" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-GB" Then
                ' "en-GB" gives GBR, as does "cy-GB" above. No neutral name maps to GBR, so plain
                ' "en" goes to USA, not GBR.
                Return Me("GBR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-IE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-IE" Then
                Return Me("IRL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-JM" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-JM" Then
                Return Me("JAM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-NZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-NZ" Then
                ' "en-NZ" gives NZL, and so does "mi-NZ" below. Those two names are the only way
                ' to reach the New Zealand entry.
                Return Me("NZL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-PH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-PH" Then
                Return Me("PHL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-TT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-TT" Then
                Return Me("TTO")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-US" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-US" Then
                Return Me("USA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-ZA" Then
                ' "en-ZA" gives ZAF. The "af", "ns-ZA", "tn-ZA", "xh-ZA" and "zu-ZA" branches
                ' return the same code, so South African cultures in six languages resolve to one
                ' entry.
                Return Me("ZAF")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-ZW" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-ZW" Then
                Return Me("ZWE")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-ES" Then
                ' "es" alone and "es-ES" stop here with ESP. Each Latin American region name has
                ' its own branch below, and any Spanish region not listed falls to USA.
                Return Me("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-AR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-AR" Then
                Return Me("ARG")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-BO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-BO" Then
                Return Me("BOL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CL" Then
                Return Me("CHL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CO" Then
                Return Me("COL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CR" Then
                Return Me("CRI")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-DO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-DO" Then
                Return Me("DOM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-EC" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-EC" Then
                Return Me("ECU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-ES" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-ES" Then
                Return Me("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-GT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-GT" Then
                Return Me("GTM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-HN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-HN" Then
                Return Me("HND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-MX" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-MX" Then
                ' Worked example: "es-MX" fails the "es" branch. It then fails ten Spanish region
                ' branches, from "es-AR" through "es-HN", before it matches here and returns MEX.
                ' That is twenty-two reads of CurrentCulture on top of all the branches for
                ' earlier languages.
                Return Me("MEX")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-NI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-NI" Then
                Return Me("NIC")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PA" Then
                Return Me("PAN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PE" Then
                Return Me("PER")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PR" Then
                ' "es-PR" gives PRI, the only branch that returns that code. Each Spanish region
                ' from here to "es-VE" is likewise tied to its own single code.
                Return Me("PRI")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PY" Then
                Return Me("PRY")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-SV" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-SV" Then
                Return Me("SLV")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-UY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-UY" Then
                Return Me("URY")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-VE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-VE" Then
                Return Me("VEN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "et" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "et-EE" Then
                Return Me("EST")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "et-EE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "et-EE" Then
                Return Me("EST")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "eu" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "eu-ES" Then
                ' Basque, neutral or regional, gives ESP, so it shares the Spain entry with
                ' Catalan, Galician and Spanish.
                Return Me("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "eu-ES" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "eu-ES" Then
                Return Me("ESP")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fa" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fa-IR" Then
                ' Neutral "fa" is paired with "fa-IR" and gives IRN. No other Persian region form
                ' is listed.
                Return Me("IRN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fa-IR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fa-IR" Then
                Return Me("IRN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fi" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fi-FI" Then
                ' "fi" and "fi-FI" give FIN. The Finland entry is also reached through "se-FI",
                ' "smn-FI", "sms-FI" and "sv-FI", all by their region part.
                Return Me("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fi-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fi-FI" Then
                Return Me("FIN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fo" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fo-FO" Then
                ' Neutral "fo" is grouped with "fo-FO", so both give FRO. No other branch returns
                ' that code.
                Return Me("FRO") ' nevim
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fo-FO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fo-FO" Then
                Return Me("FRO")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-FR" Then
                ' "fr" alone and "fr-FR" stop here with FRA. The other French region names each
                ' map to their own country below.
                Return Me("FRA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-BE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-BE" Then
                ' "fr-BE" gives BEL, and so does "nl-BE" further down. Belgium is reached only
                ' through these two names, and a neutral form of either language goes to its own
                ' country instead.
                Return Me("BEL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-CA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-CA" Then
                ' "fr-CA" returns the same CAN as "en-CA", so Canada does not depend on the
                ' language of the culture.
                Return Me("CAN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-FR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-FR" Then
                Return Me("FRA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-CH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-CH" Then
                ' "fr-CH" joins "de-CH" and "it-CH" on CHE.
                Return Me("CHE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-LU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-LU" Then
                Return Me("LUX")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-MC" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-MC" Then
                ' "fr-MC" is the only name that returns MCO.
                Return Me("MCO")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gl" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gl-ES" Then
                ' Galician, neutral or regional, gives ESP like the other Spanish-region
                ' languages.
                Return Me("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gl-ES" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gl-ES" Then
                Return Me("ESP")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gu" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gu-IN" Then
                ' Neutral "gu" and "gu-IN" give IND. The "hi", "kn", "kok", "mr", "pa", "sa", "ta"
                ' and "te" branches below also return IND, so nine languages share one India
                ' entry. Changing the code in one branch moves only that language.
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gu-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gu-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "he" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "he-IL" Then
                Return Me("ISR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "he-IL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "he-IL" Then
                Return Me("ISL")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hi" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hi-IN" Then
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hi-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hi-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-HR" Then
                ' Neutral "hr" is grouped with "hr-HR" and gives HRV. "hr-BA" in the next branch
                ' gives BIH, so a Croatian culture is placed by its region, not its language, when
                ' the region is Bosnia.
                Return Me("HRV")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-BA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-BA" Then
                Return Me("BIH")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-HR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-HR" Then
                Return Me("HRV")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hu" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hu-HU" Then
                ' "hu" and "hu-HU" give HUN. No other branch returns HUN.
                Return Me("HUN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hu-HU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hu-HU" Then
                Return Me("HUN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hy" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hy-AM" Then
                ' Neutral "hy" and "hy-AM" give ARM. No other Armenian form is listed.
                Return Me("ARM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hy-AM" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hy-AM" Then
                Return Me("ARM")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "id" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "id-ID" Then
                ' "id" and "id-ID" give IDN. A Malay or other culture for the same country is not
                ' listed here.
                Return Me("IDN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "id-ID" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "id-ID" Then
                Return Me("IDN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "is" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "is-IS" Then
                ' "is" and "is-IS" give ISL.
                Return Me("ISL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "is-IS" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "is-IS" Then
                Return Me("ISL")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-IT" Then
                ' "it" alone and "it-IT" stop here with ITA, while "it-CH" gives CHE.
                Return Me("ITA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-CH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-CH" Then
                Return Me("CHE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-IT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-IT" Then
                Return Me("ITA")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ja" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ja-JP" Then
                ' "ja" and "ja-JP" give JPN. No other branch returns JPN.
                Return Me("JPN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ja-JP" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ja-JP" Then
                Return Me("JPN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ka" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ka-GE" Then
                ' Neutral "ka" is paired with "ka-GE" and gives GEO.
                Return Me("GEO")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ka-GE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ka-GE" Then
                Return Me("GEO")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kk" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kk-KZ" Then
                ' Neutral "kk" and "kk-KZ" give KAZ.
                Return Me("KAZ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kk-KZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kk-KZ" Then
                Return Me("KAZ")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kn" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kn-IN" Then
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kn-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kn-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ko" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ko-KR" Then
                ' Only "ko" and "ko-KR" reach here. Because the match is exact, "kok" and "kok-IN"
                ' in the next group are not caught by this branch even though they begin with
                ' "ko". So the order of the Korean and Konkani groups has no effect on either
                ' result.
                Return Me("KOR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kok" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kok-IN" Then
                ' Konkani, neutral or regional, gives IND, like the other Indian languages in this
                ' chain.
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kok-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kok-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ko-KR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ko-KR" Then
                Return Me("KOR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ky" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ky-KG" Then
                ' Neutral "ky" and "ky-KG" give KGZ. No other branch returns KGZ.
                Return Me("KGZ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ky-KG" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ky-KG" Then
                Return Me("KGZ")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lt" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lt-LT" Then
                ' "lt" and "lt-LT" give LTU, and "lv" with "lv-LV" below give LVA. Each Baltic
                ' code, together with "et" for EST, comes from one language alone.
                Return Me("LTU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lt-LT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lt-LT" Then
                Return Me("LTU")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lv" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lv-LV" Then
                Return Me("LVA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lv-LV" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lv-LV" Then
                Return Me("LVA")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mi-NZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mi-NZ" Then
                ' Only "mi-NZ" is listed, so neutral "mi" ends at USA, while "mi-NZ" gives the
                ' same NZL as "en-NZ".
                Return Me("NZL")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mk" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mk-MK" Then
                ' Neutral "mk" is paired with "mk-MK" and gives MKD.
                Return Me("MKD")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mk-MK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mk-MK" Then
                Return Me("MKD")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mn" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mn-MN" Then
                ' "mn" and "mn-MN" give MNG.
                Return Me("MNG")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mn-MN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mn-MN" Then
                Return Me("MNG")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mr-IN" Then
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mr-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mr-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-MY" Then
                ' Neutral "ms" is grouped with Malaysia, so "ms" and "ms-MY" give MYS. "ms-BN" in
                ' the next branch gives BRN, the only branch that returns that code.
                Return Me("MYS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-BN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-BN" Then
                Return Me("BRN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-MY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-MY" Then
                Return Me("MYS")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mt-MT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mt-MT" Then
                ' Only "mt-MT" is listed. Neutral "mt" is not caught here and ends at USA.
                Return Me("MLT")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nb-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nb-NO" Then
                ' "nb-NO" gives NOR. The Norway entry is also reached through "nn-NO", neutral
                ' "no" and the "se-NO", "sma-NO" and "smj-NO" names. A neutral "nb" or "nn" is not
                ' listed anywhere and ends at USA.
                Return Me("NOR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-NL" Then
                ' Neutral "nl" is grouped with "nl-NL" and gives NLD, while "nl-BE" gives BEL.
                Return Me("NLD")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-BE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-BE" Then
                Return Me("BEL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-NL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-NL" Then
                Return Me("NLD")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nn-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nn-NO" Then
                Return Me("NOR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "no" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nb-NO" Then
                ' Neutral "no" gives NOR, the same entry as the regional Norwegian names above.
                Return Me("NOR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ns-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ns-ZA" Then
                ' Only the regional "ns-ZA" is listed. It gives ZAF, while a neutral "ns" ends at
                ' USA.
                Return Me("ZAF")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pa" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pa-IN" Then
                ' "pa" and "pa-IN" give IND.
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pa-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pa-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl-PL" Then
                ' "pl" and "pl-PL" give POL. No other branch returns POL.
                Return Me("POL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl-PL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl-PL" Then
                Return Me("POL")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-BR" Then
                ' The neutral "pt" is grouped with Brazil here, so "pt" and "pt-BR" give BRA. Only
                ' "pt-PT" gives PRT.
                Return Me("BRA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-BR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-BR" Then
                Return Me("BRA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-PT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-PT" Then
                ' "pt-PT" is the only name that gives PRT, because the neutral "pt" already
                ' stopped at the Brazil branch above.
                Return Me("PRT")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-BO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-BO" Then
                ' Each "quz" name gives the same code as the Spanish name for its region: BOL here
                ' matches "es-BO", and the next two give ECU and PER like "es-EC" and "es-PE". A
                ' neutral "quz" is not listed and ends at USA.
                Return Me("BOL") 'nevim
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-EC" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-EC" Then
                Return Me("ECU") 'nevim
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-PE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-PE" Then
                Return Me("PER") 'nevim

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ro" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ro-RO" Then
                ' Romanian names look up the code "ROM". The list must therefore hold an entry
                ' whose ID_STATE is exactly "ROM" for a Romanian culture to get a default, because
                ' the indexer compares the whole string.
                Return Me("ROM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ro-RO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ro-RO" Then
                Return Me("ROM")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ru" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ru-RU" Then
                ' Neutral "ru" and "ru-RU" give RUS. Tatar ("tt" and "tt-RU") further down gives
                ' the same RUS.
                Return Me("RUS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ru-RU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ru-RU" Then
                Return Me("RUS")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sa" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sa-IN" Then
                ' Sanskrit, neutral or regional, gives IND.
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sa-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sa-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-FI" Then
                ' The "se" names are placed by region alone: "se-FI" gives FIN, "se-NO" NOR and
                ' "se-SE" SWE. The "sma", "smj", "smn" and "sms" names below follow the same rule.
                ' No neutral form of any of them is listed, so each neutral name ends at USA.
                Return Me("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-NO" Then
                Return Me("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-SE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-SE" Then
                Return Me("SWE")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sk" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sk-SK" Then
                ' "sk" and "sk-SK" give SVK, and "sl" with "sl-SI" below give SVN. Those two codes
                ' are each returned by one language only.
                Return Me("SVK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sk-SK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sk-SK" Then
                Return Me("SVK")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sl" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sl-SI" Then
                Return Me("SVN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sl-SI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sl-SI" Then
                Return Me("SVN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sma-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sma-NO" Then
                ' "sma-NO" gives NOR and "sma-SE" gives SWE, chosen by the region part of the
                ' name.
                Return Me("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sma-SE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sma-SE" Then
                Return Me("SWE")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smj-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smj-NO" Then
                ' "smj-NO" gives NOR and "smj-SE" gives SWE, by the same region rule as the "sma"
                ' names.
                Return Me("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smj-SE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smj-SE" Then
                Return Me("SWE")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smn-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smn-FI" Then
                Return Me("FIN") 'nevim

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sms-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sms-FI" Then
                Return Me("FIN") 'nevim

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sq" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sq-AL" Then
                ' Neutral "sq" and "sq-AL" look up "ALB". No other branch returns that code.
                Return Me("ALB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sq-AL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sq-AL" Then
                Return Me("ALB")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Latn-CS" Then
                ' Neutral "sr" is grouped with "sr-Latn-CS" and gives SRB. Further down, the names
                ' ending in "-BA" give BIH and those ending in "-CS" give SRB, so a Serbian
                ' culture is placed by its region part and not by its script.
                Return Me("SRB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Cyrl-BA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "A  sr-Cyrl-BA" Then
                Return Me("BIH")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Cyrl-CS" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "S  sr-Cyrl-CS" Then
                Return Me("SRB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Latn-BA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "A  sr-Latn-BA" Then
                Return Me("BIH")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Latn-CS" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "S  sr-Latn-CS" Then
                Return Me("SRB")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-SE" Then
                ' Neutral "sv" is grouped with "sv-SE" and gives SWE.
                Return Me("SWE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-FI" Then
                ' "sv-FI" gives FIN, so the Swedish culture for Finland goes with its region, not
                ' its language.
                Return Me("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-SE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-SE" Then
                Return Me("SWE")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sw" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sw-KE" Then
                ' "sw" and "sw-KE" give KEN. No other branch returns KEN.
                Return Me("KEN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sw-KE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sw-KE" Then
                Return Me("KEN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "syr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "syr-SY" Then
                ' Syriac, neutral or regional, gives SYR, the same entry as "ar-SY".
                Return Me("SYR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "syr-SY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "syr-SY" Then
                Return Me("SYR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ta" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ta-IN" Then
                ' Tamil, neutral or regional, gives IND, and Telugu in the next group does the
                ' same.
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ta-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ta-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "te" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "te-IN" Then
                Return Me("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "te-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "te-IN" Then
                Return Me("IND")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "th" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "th-TH" Then
                ' "th" and "th-TH" give THA.
                Return Me("THA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "th-TH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "th-TH" Then
                Return Me("THA")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tn-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tn-ZA" Then
                ' Only the regional "tn-ZA" is listed, so it gives ZAF while a neutral "tn" ends
                ' at USA.
                Return Me("ZAF")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tr-TR" Then
                ' "tr" and "tr-TR" give TUR. No other branch returns TUR.
                Return Me("TUR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tr-TR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tr-TR" Then
                Return Me("TUR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tt" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tt-RU" Then
                ' Tatar, neutral or regional, is mapped to RUS and shares the Russia entry with
                ' "ru".
                Return Me("RUS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tt-RU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tt-RU" Then
                Return Me("RUS")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uk" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uk-UA" Then
                ' "uk" and "uk-UA" give UKR. A Russian culture for the same region is not listed,
                ' so it is not mapped to UKR.
                Return Me("UKR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uk-UA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uk-UA" Then
                Return Me("UKR")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ur" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ur-PK" Then
                ' Neutral "ur" and "ur-PK" give PAK. No other branch returns PAK.
                Return Me("PAK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ur-PK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ur-PK" Then
                Return Me("PAK")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uz" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uz-Latn-UZ" Then
                ' Neutral "uz" is grouped with the Latin-script name and gives UZB. The
                ' Cyrillic-script name in the next branch gives the same UZB, so both scripts
                ' reach one entry.
                Return Me("UZB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uz-Cyrl-UZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "Z  uz-Cyrl-UZ" Then
                Return Me("UZB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uz-Latn-UZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "Z  uz-Latn-UZ" Then
                Return Me("UZB")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "vi" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "vi-VN" Then
                ' "vi" and "vi-VN" give VNM.
                Return Me("VNM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "vi-VN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "vi-VN" Then
                Return Me("VNM")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "xh-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "xh-ZA" Then
                ' Only the regional "xh-ZA" is listed. It gives ZAF, while a neutral "xh" ends at
                ' USA.
                Return Me("ZAF")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-CN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-CN" Then
                ' No neutral "zh" is listed, so "zh" alone ends at USA. "zh-CN", "zh-CHS" and
                ' "zh-CHT" give CHN, while "zh-HK", "zh-MO", "zh-SG" and "zh-TW" each take a code
                ' of their own.
                Return Me("CHN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-HK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-HK" Then
                Return Me("HKG")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-CHS" Then
                ' This single test reads CurrentCulture once. "zh-CHS" gives CHN, the same as
                ' "zh-CN".
                Return Me("CHN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-CHT" Then
                ' "zh-CHT" also returns CHN, not HKG or TWN, so it shares the entry with "zh-CN".
                Return Me("CHN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-MO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-MO" Then
                Return Me("MAC")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-SG" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-SG" Then
                ' "zh-SG" is the only name that gives SGP, and "zh-TW" in the next branch is the
                ' only one that gives TWN.
                Return Me("SGP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-TW" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-TW" Then
                Return Me("TWN")

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zu-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zu-ZA" Then
                ' A new mapping belongs in another ElseIf placed anywhere before the Else. Because
                ' the chain stops at the first match, its position among the ElseIf lines matters
                ' only when the same culture name is already tested in an earlier branch.
                Return Me("ZAF")

            Else
                ' This branch is reached by any culture name not listed above, for example
                ' "en-IN". It yields Nothing when the list has no "USA" entry, and on an empty
                ' list every branch yields Nothing. Callers of VychoziZeme must therefore handle
                ' Nothing.
                Return Me("USA")
            End If
        End Get
    End Property

    ''' <summary>
    ''' As the Default property, this is what Me("ZAF") inside the class and list("ZAF") outside it
    ''' call. Overloads keeps the inherited integer indexer, so list(0) still returns the entry at
    ''' position 0. A missing code gives Nothing here, while an out-of-range integer index throws
    ''' ArgumentOutOfRangeException. Only the first entry with a matching ID_STATE is ever returned,
    ''' so if two entries share a code, the later one can't be reached by code. IsUnique exists to
    ''' keep codes distinct.
    ''' </summary>
    Default Overloads ReadOnly Property ItemID(ByVal index As [String]) As C_state
        Get
            ' The initial Nothing is only a starting value. The variable serves as the loop
            ' variable, and the Nothing returned for a miss comes from the last line, not from
            ' here.
            Dim tmpState As C_state = Nothing
            ' Items is walked from index 0, so codes near the front are found sooner. With 250
            ' countries in the list, a code that is not present costs 250 comparisons before
            ' Nothing comes back. An entry that is Nothing in the list makes tmpState.ID_STATE
            ' throw NullReferenceException when the loop reaches it.
            For Each tmpState In Items
                ' The code must match in full. Nothing is trimmed or normalised here, so an entry
                ' stored as "USA " with a trailing space is not found by "USA".
                If tmpState.ID_STATE = index Then
                    ' Worked example: with entries A("USA"), B("CZE") and C("USA"), asking for
                    ' "USA" returns A after one comparison and asking for "CZE" returns B after
                    ' two. C is never returned, because the loop stops at A first.
                    Return tmpState
                End If
            Next
            ' A missing code is not an error; the caller receives Nothing and must check for it
            ' before using the entry.
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Saves the changed entries by calling each dirty entry's own Update, in list order. If an
    ''' entry's Update throws, the exception leaves this loop: entries before it have been updated
    ''' and entries after it have not. If an entry's Update adds or removes entries of this list,
    ''' the running For Each over Items throws InvalidOperationException.
    ''' </summary>
    Public Function Update() As Boolean
        ' Items is enumerated directly, so this loop raises no CollectionChanged or
        ' PropertyChanged of its own. Dirty is only read here, and this method never clears it.
        ' Whether a second call saves an entry again depends on what that entry's own Update does
        ' with the flag.
        For Each tmpZeme As C_state In Items
            ' Entries not flagged Dirty are skipped, so unchanged entries cost nothing here.
            If tmpZeme.Dirty Then
                ' The entry's Update is called as a statement, so any result it may return is not
                ' checked here. Entries are saved one at a time in list order, and this method
                ' does not group them into a single operation.
                tmpZeme.Update()
            End If
        Next
        ' The result is always True. Success or failure of the individual saves shows only as an
        ' exception from the loop above, so a caller can't use the return value to learn whether
        ' anything was written.
        Return True
    End Function

End Class
