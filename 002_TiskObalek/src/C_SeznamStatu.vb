Imports System.ComponentModel

''' <summary>
''' A bindable list of C_state entries. CollectionBase holds the items, and its completion hooks
''' raise IBindingList.ListChanged. RecordsCountChanged is a separate, narrower event. Only
''' Remove(C_state) touches the database, through DBStates.
''' </summary>
Public Class C_SeznamStatu
    Inherits CollectionBase
    Implements IBindingList


#Region "Initial"

    ''' <summary>
    ''' Raised when a new state is added and when a removed state reports IsDeleted. Clearing the
    ''' list, removing by index, and adding a state that is not new do not raise it.
    ''' </summary>
    Public Event RecordsCountChanged()

    ''' <summary>
    ''' Default country for the current thread's culture. The whole culture name is compared with
    ''' each branch in order, and the first match decides. There is no prefix or parent-culture
    ''' matching, so a name such as "fr-SN" does not match the "fr" branch and falls through to the
    ''' US default. Each branch returns whatever ItemID finds. That is Nothing when the code has not
    ''' been loaded into the list, and no fallback is tried in that case.
    ''' </summary>
    Public ReadOnly Property VychoziZeme() As C_state
        Get
            ' Most branches pair a bare language name with its main specific name, so "de" and
            ' "de-DE" both land on "DEU". For a specific name the region part picks the country:
            ' "de-AT" gives "AUT", "fr-CA" gives "CAN", "hr-BA" gives "BIH". Many names appear in
            ' more than one branch, and only the earliest branch listing a name takes effect. To
            ' change the country for a name, edit its first occurrence; for example, "de-DE" is
            ' caught by the "de" branch before its own.
            If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "af" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "af-ZA" Then
                ' Reached for "af" and "af-ZA", which both give "ZAF". Or evaluates both of its
                ' operands, so every branch reads CurrentCulture.Name twice even when the first
                ' comparison has already matched.
                Return Me.ItemID("ZAF")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "af-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "af-ZA" Then
                Return Me.ItemID("ZAF")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SA" Then
                ' The bare "ar" and "ar-SA" both give "SAU". Only the listed Arabic region names
                ' get a branch of their own. Any other "ar-" name matches nothing in this chain
                ' and reaches the "USA" default at the end.
                Return Me.ItemID("SAU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-AE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-AE" Then
                ' Only "ar-AE" matches here and gives "ARE". Both operands compare against the
                ' same string, so this branch matches exactly one culture name.
                Return Me.ItemID("ARE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-BH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-BH" Then
                ' Only "ar-BH" reaches this return and gives "BHR".
                Return Me.ItemID("BHR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-DZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-DZ" Then
                ' "ar-DZ" gives "DZA". If the list holds no "DZA" entry, Nothing is returned from
                ' this branch. The chain does not go on to try the "USA" default.
                Return Me.ItemID("DZA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-EG" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-EG" Then
                ' "ar-EG" gives "EGY".
                Return Me.ItemID("EGY")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-IQ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-IQ" Then
                ' "ar-IQ" gives "IRQ".
                Return Me.ItemID("IRQ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-JO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-JO" Then
                ' "ar-JO" gives "JOR".
                Return Me.ItemID("JOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-KW" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-KW" Then
                ' "ar-KW" gives "KWT".
                Return Me.ItemID("KWT")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-LB" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-LB" Then
                ' "ar-LB" gives "LBN".
                Return Me.ItemID("LBN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-LY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-LY" Then
                ' "ar-LY" gives "LBY".
                Return Me.ItemID("LBY")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-MA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-MA" Then
                ' "ar-MA" gives "MAR".
                Return Me.ItemID("MAR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-OM" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-OM" Then
                ' "ar-OM" gives "OMN".
                Return Me.ItemID("OMN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-QA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-QA" Then
                ' "ar-QA" gives "QAT".
                Return Me.ItemID("QAT")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SA" Then
                Return Me.ItemID("SAU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-SY" Then
                ' "ar-SY" gives "SYR", the same code that "syr" and "syr-SY" give further down.
                Return Me.ItemID("SYR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-TN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-TN" Then
                ' "ar-TN" gives "TUN".
                Return Me.ItemID("TUN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-YE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ar-YE" Then
                ' "ar-YE" gives "YEM".
                Return Me.ItemID("YEM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "az" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "az-Latn-AZ" Then
                ' "az" and "az-Latn-AZ" give "AZE". The script subtag is part of Name, so a
                ' Latin-script name and a Cyrillic-script name need separate comparisons even when
                ' they map to the same code.
                Return Me.ItemID("AZE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "az-Cyrl-AZ" Then
                ' "az-Cyrl-AZ" gives "AZE", the same result as the Latin-script name above.
                Return Me.ItemID("AZE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "az-Latn-AZ" Then
                Return Me.ItemID("AZE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "be" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "be-BY" Then
                ' "be" and "be-BY" give "BLR".
                Return Me.ItemID("BLR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "be-BY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "be-BY" Then
                Return Me.ItemID("BLR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bg" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bg-BG" Then
                ' "bg" and "bg-BG" give "BGR".
                Return Me.ItemID("BGR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bg-BG" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bg-BG" Then
                Return Me.ItemID("BGR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "bs-Latn-BA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "A  bs-Latn-BA" Then
                ' "bs-Latn-BA" gives "BIH". No branch lists a bare "bs", so that name falls
                ' through to the "USA" default.
                Return Me.ItemID("BIH")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ca" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ca-ES" Then
                ' "ca" and "ca-ES" give "ESP". The "es", "eu" and "gl" branches also give "ESP",
                ' so four language families share one default country.
                Return Me.ItemID("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ca-ES" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ca-ES" Then
                Return Me.ItemID("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
                ' "cs" and "cs-CZ" give "CZE".
                Return Me.ItemID("CZE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
                Return Me.ItemID("CZE)")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cy-GB" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cy-GB" Then
                ' Only "cy-GB" matches and gives "GBR". No branch lists a bare "cy", so that name
                ' reaches the "USA" default.
                Return Me.ItemID("GBR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "da" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "da-DK" Then
                ' "da" and "da-DK" give "DNK".
                Return Me.ItemID("DNK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "da-DK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "da-DK" Then
                Return Me.ItemID("DNK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-DE" Then
                Return Me.ItemID("DEU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-AT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-AT" Then
                Return Me.ItemID("AUT")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-DE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-DE" Then
                Return Me.ItemID("DEU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-CH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-CH" Then
                ' "de-CH" gives "CHE". "fr-CH" and "it-CH" give "CHE" as well, so all three reach
                ' the same entry.
                Return Me.ItemID("CHE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-LI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-LI" Then
                ' "de-LI" gives "LIE".
                Return Me.ItemID("LIE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-LU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de-LU" Then
                ' "de-LU" gives "LUX", the same code that "fr-LU" gives below.
                Return Me.ItemID("LUX")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "dv" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "dv-MV" Then
                ' "dv" and "dv-MV" give "MDV".
                Return Me.ItemID("MDV")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "dv-MV" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "dv-MV" Then
                Return Me.ItemID("MDV")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "el" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "el-GR" Then
                ' "el" and "el-GR" give "GRC".
                Return Me.ItemID("GRC")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "el-GR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "el-GR" Then
                Return Me.ItemID("GRC")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-US" Then
                ' "en" and "en-US" give "USA", the same ID as the final default. An English-US
                ' culture therefore ends up at the same entry as any unlisted culture, such as
                ' "en-IN".
                Return Me.ItemID("USA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-029" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-029" Then
                ' "en-029" also gives "USA", although it names a region of its own.
                Return Me.ItemID("USA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-AU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-AU" Then
                ' "en-AU" gives "AUS".
                Return Me.ItemID("AUS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-BZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-BZ" Then
                ' "en-BZ" gives "BLZ".
                Return Me.ItemID("BLZ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-CA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-CA" Then
                ' "en-CA" gives "CAN". "fr-CA" reaches the same entry further down.
                Return Me.ItemID("CAN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-GB" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-GB" Then
                ' "en-GB" gives "GBR", the same code that "cy-GB" gives above.
                Return Me.ItemID("GBR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-IE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-IE" Then
                ' "en-IE" gives "IRL".
                Return Me.ItemID("IRL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-JM" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-JM" Then
                ' "en-JM" gives "JAM".
                Return Me.ItemID("JAM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-NZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-NZ" Then
                ' "en-NZ" gives "NZL". "mi-NZ" also gives "NZL".
                Return Me.ItemID("NZL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-PH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-PH" Then
                ' "en-PH" gives "PHL".
                Return Me.ItemID("PHL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-TT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-TT" Then
                ' "en-TT" gives "TTO".
                Return Me.ItemID("TTO")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-US" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-US" Then
                Return Me.ItemID("USA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-ZA" Then
                ' "en-ZA" gives "ZAF". "af", "ns-ZA", "tn-ZA", "xh-ZA" and "zu-ZA" share this
                ' code.
                Return Me.ItemID("ZAF")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-ZW" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en-ZW" Then
                ' "en-ZW" gives "ZWE".
                Return Me.ItemID("ZWE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-ES" Then
                ' "es" and "es-ES" give "ESP". The later "es-ES" branch therefore never decides
                ' anything.
                Return Me.ItemID("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-AR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-AR" Then
                ' "es-AR" gives "ARG".
                Return Me.ItemID("ARG")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-BO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-BO" Then
                ' "es-BO" gives "BOL", the same code as "quz-BO".
                Return Me.ItemID("BOL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CL" Then
                ' "es-CL" gives "CHL".
                Return Me.ItemID("CHL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CO" Then
                ' "es-CO" gives "COL".
                Return Me.ItemID("COL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-CR" Then
                ' "es-CR" gives "CRI".
                Return Me.ItemID("CRI")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-DO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-DO" Then
                ' "es-DO" gives "DOM".
                Return Me.ItemID("DOM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-EC" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-EC" Then
                ' "es-EC" gives "ECU", the same code as "quz-EC".
                Return Me.ItemID("ECU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-ES" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-ES" Then
                Return Me.ItemID("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-GT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-GT" Then
                ' "es-GT" gives "GTM".
                Return Me.ItemID("GTM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-HN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-HN" Then
                ' "es-HN" gives "HND".
                Return Me.ItemID("HND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-MX" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-MX" Then
                ' "es-MX" gives "MEX".
                Return Me.ItemID("MEX")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-NI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-NI" Then
                ' "es-NI" gives "NIC".
                Return Me.ItemID("NIC")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PA" Then
                ' "es-PA" gives "PAN".
                Return Me.ItemID("PAN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PE" Then
                ' "es-PE" gives "PER", the same code as "quz-PE".
                Return Me.ItemID("PER")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PR" Then
                ' "es-PR" gives "PRI".
                Return Me.ItemID("PRI")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-PY" Then
                ' "es-PY" gives "PRY".
                Return Me.ItemID("PRY")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-SV" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-SV" Then
                ' "es-SV" gives "SLV".
                Return Me.ItemID("SLV")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-UY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-UY" Then
                ' "es-UY" gives "URY".
                Return Me.ItemID("URY")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-VE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es-VE" Then
                ' "es-VE" gives "VEN". A Spanish name with a region not listed here falls through
                ' to "USA", not "ESP".
                Return Me.ItemID("VEN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "et" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "et-EE" Then
                ' "et" and "et-EE" give "EST".
                Return Me.ItemID("EST")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "et-EE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "et-EE" Then
                Return Me.ItemID("EST")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "eu" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "eu-ES" Then
                ' "eu" and "eu-ES" give "ESP".
                Return Me.ItemID("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "eu-ES" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "eu-ES" Then
                Return Me.ItemID("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fa" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fa-IR" Then
                ' "fa" and "fa-IR" give "IRN".
                Return Me.ItemID("IRN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fa-IR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fa-IR" Then
                Return Me.ItemID("IRN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fi" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fi-FI" Then
                ' "fi" and "fi-FI" give "FIN". "se-FI", "smn-FI", "sms-FI" and "sv-FI" give "FIN"
                ' as well.
                Return Me.ItemID("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fi-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fi-FI" Then
                Return Me.ItemID("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fo" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fo-FO" Then
                ' "fo" and "fo-FO" give "FRO".
                Return Me.ItemID("FRO")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fo-FO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fo-FO" Then
                Return Me.ItemID("FRO")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-FR" Then
                ' "fr" and "fr-FR" give "FRA". As the property summary notes, an unlisted French
                ' region such as "fr-SN" does not land here.
                Return Me.ItemID("FRA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-BE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-BE" Then
                ' "fr-BE" gives "BEL", the same code as "nl-BE".
                Return Me.ItemID("BEL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-CA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-CA" Then
                ' "fr-CA" gives "CAN".
                Return Me.ItemID("CAN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-FR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-FR" Then
                Return Me.ItemID("FRA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-CH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-CH" Then
                ' "fr-CH" gives "CHE".
                Return Me.ItemID("CHE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-LU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-LU" Then
                ' "fr-LU" gives "LUX".
                Return Me.ItemID("LUX")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-MC" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr-MC" Then
                ' "fr-MC" gives "MCO".
                Return Me.ItemID("MCO")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gl" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gl-ES" Then
                ' "gl" and "gl-ES" give "ESP".
                Return Me.ItemID("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gl-ES" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gl-ES" Then
                Return Me.ItemID("ESP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gu" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gu-IN" Then
                ' "gu" and "gu-IN" give "IND". Many Indian language names below map to this same
                ' code.
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gu-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "gu-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "he" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "he-IL" Then
                ' "he" and "he-IL" give "ISR". Because this branch comes first, the later "he-IL"
                ' branch never decides the result.
                Return Me.ItemID("ISR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "he-IL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "he-IL" Then
                Return Me.ItemID("ISL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hi" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hi-IN" Then
                ' "hi" and "hi-IN" give "IND".
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hi-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hi-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-HR" Then
                ' "hr" and "hr-HR" give "HRV".
                Return Me.ItemID("HRV")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-BA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-BA" Then
                Return Me.ItemID("BIH")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-HR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hr-HR" Then
                Return Me.ItemID("HRV")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hu" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hu-HU" Then
                ' "hu" and "hu-HU" give "HUN".
                Return Me.ItemID("HUN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hu-HU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hu-HU" Then
                Return Me.ItemID("HUN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hy" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hy-AM" Then
                ' "hy" and "hy-AM" give "ARM".
                Return Me.ItemID("ARM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hy-AM" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "hy-AM" Then
                Return Me.ItemID("ARM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "id" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "id-ID" Then
                ' "id" and "id-ID" give "IDN".
                Return Me.ItemID("IDN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "id-ID" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "id-ID" Then
                Return Me.ItemID("IDN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "is" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "is-IS" Then
                ' "is" and "is-IS" give "ISL".
                Return Me.ItemID("ISL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "is-IS" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "is-IS" Then
                Return Me.ItemID("ISL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-IT" Then
                ' "it" and "it-IT" give "ITA".
                Return Me.ItemID("ITA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-CH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-CH" Then
                ' "it-CH" gives "CHE".
                Return Me.ItemID("CHE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-IT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "it-IT" Then
                Return Me.ItemID("ITA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ja" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ja-JP" Then
                ' "ja" and "ja-JP" give "JPN".
                Return Me.ItemID("JPN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ja-JP" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ja-JP" Then
                Return Me.ItemID("JPN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ka" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ka-GE" Then
                ' "ka" and "ka-GE" give "GEO".
                Return Me.ItemID("GEO")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ka-GE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ka-GE" Then
                Return Me.ItemID("GEO")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kk" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kk-KZ" Then
                ' "kk" and "kk-KZ" give "KAZ".
                Return Me.ItemID("KAZ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kk-KZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kk-KZ" Then
                Return Me.ItemID("KAZ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kn" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kn-IN" Then
                ' "kn" and "kn-IN" give "IND".
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kn-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kn-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ko" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ko-KR" Then
                ' "ko" and "ko-KR" give "KOR". Comparison is by whole-string equality, so "ko"
                ' does not also catch "kok", which gets its own branch next.
                Return Me.ItemID("KOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kok" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kok-IN" Then
                ' "kok" and "kok-IN" give "IND".
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kok-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "kok-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ko-KR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ko-KR" Then
                Return Me.ItemID("KOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ky" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ky-KG" Then
                ' "ky" and "ky-KG" give "KGZ".
                Return Me.ItemID("KGZ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ky-KG" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ky-KG" Then
                Return Me.ItemID("KGZ")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lt" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lt-LT" Then
                ' "lt" and "lt-LT" give "LTU".
                Return Me.ItemID("LTU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lt-LT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lt-LT" Then
                Return Me.ItemID("LTU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lv" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lv-LV" Then
                ' "lv" and "lv-LV" give "LVA".
                Return Me.ItemID("LVA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lv-LV" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "lv-LV" Then
                Return Me.ItemID("LVA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mi-NZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mi-NZ" Then
                ' "mi-NZ" gives "NZL". There is no bare "mi" branch, so that name reaches "USA".
                Return Me.ItemID("NZL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mk" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mk-MK" Then
                ' "mk" and "mk-MK" give "MKD".
                Return Me.ItemID("MKD")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mk-MK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mk-MK" Then
                Return Me.ItemID("MKD")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mn" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mn-MN" Then
                ' "mn" and "mn-MN" give "MNG".
                Return Me.ItemID("MNG")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mn-MN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mn-MN" Then
                Return Me.ItemID("MNG")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mr-IN" Then
                ' "mr" and "mr-IN" give "IND".
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mr-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mr-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-MY" Then
                ' "ms" and "ms-MY" give "MYS".
                Return Me.ItemID("MYS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-BN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-BN" Then
                ' "ms-BN" gives "BRN".
                Return Me.ItemID("BRN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-MY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ms-MY" Then
                Return Me.ItemID("MYS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mt-MT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "mt-MT" Then
                ' Only "mt-MT" matches and gives "MLT".
                Return Me.ItemID("MLT")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nb-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nb-NO" Then
                ' "nb-NO" gives "NOR". It is caught here before the "no" branch below, which also
                ' lists it.
                Return Me.ItemID("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-NL" Then
                ' "nl" and "nl-NL" give "NLD".
                Return Me.ItemID("NLD")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-BE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-BE" Then
                ' "nl-BE" gives "BEL".
                Return Me.ItemID("BEL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-NL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nl-NL" Then
                Return Me.ItemID("NLD")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nn-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nn-NO" Then
                ' "nn-NO" gives "NOR".
                Return Me.ItemID("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "no" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "nb-NO" Then
                ' The bare "no" is decided here and gives "NOR".
                Return Me.ItemID("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ns-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ns-ZA" Then
                ' "ns-ZA" gives "ZAF".
                Return Me.ItemID("ZAF")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pa" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pa-IN" Then
                ' "pa" and "pa-IN" give "IND".
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pa-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pa-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl-PL" Then
                ' "pl" and "pl-PL" give "POL".
                Return Me.ItemID("POL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl-PL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl-PL" Then
                Return Me.ItemID("POL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-BR" Then
                ' The bare "pt" goes with "pt-BR" to "BRA". Only the exact name "pt-PT" reaches
                ' "PRT" below.
                Return Me.ItemID("BRA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-BR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-BR" Then
                Return Me.ItemID("BRA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-PT" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pt-PT" Then
                ' "pt-PT" gives "PRT".
                Return Me.ItemID("PRT")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-BO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-BO" Then
                ' "quz-BO" gives "BOL".
                Return Me.ItemID("BOL")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-EC" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-EC" Then
                ' "quz-EC" gives "ECU".
                Return Me.ItemID("ECU")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-PE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "quz-PE" Then
                ' "quz-PE" gives "PER".
                Return Me.ItemID("PER")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ro" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ro-RO" Then
                ' "ro" and "ro-RO" look up the ID "ROM" as written. Which entry they reach depends
                ' on the ID the loaded data uses.
                Return Me.ItemID("ROM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ro-RO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ro-RO" Then
                Return Me.ItemID("ROM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ru" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ru-RU" Then
                ' "ru" and "ru-RU" give "RUS". "tt" and "tt-RU" reach the same code.
                Return Me.ItemID("RUS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ru-RU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ru-RU" Then
                Return Me.ItemID("RUS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sa" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sa-IN" Then
                ' "sa" and "sa-IN" give "IND".
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sa-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sa-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-FI" Then
                ' "se-FI" gives "FIN".
                Return Me.ItemID("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-NO" Then
                ' "se-NO" gives "NOR".
                Return Me.ItemID("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-SE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "se-SE" Then
                ' "se-SE" gives "SWE".
                Return Me.ItemID("SWE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sk" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sk-SK" Then
                ' "sk" and "sk-SK" give "SVK".
                Return Me.ItemID("SVK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sk-SK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sk-SK" Then
                Return Me.ItemID("SVK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sl" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sl-SI" Then
                ' "sl" and "sl-SI" give "SVN".
                Return Me.ItemID("SVN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sl-SI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sl-SI" Then
                Return Me.ItemID("SVN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sma-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sma-NO" Then
                ' "sma-NO" gives "NOR".
                Return Me.ItemID("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sma-SE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sma-SE" Then
                ' "sma-SE" gives "SWE".
                Return Me.ItemID("SWE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smj-NO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smj-NO" Then
                ' "smj-NO" gives "NOR".
                Return Me.ItemID("NOR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smj-SE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smj-SE" Then
                ' "smj-SE" gives "SWE".
                Return Me.ItemID("SWE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smn-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "smn-FI" Then
                ' "smn-FI" gives "FIN".
                Return Me.ItemID("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sms-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sms-FI" Then
                ' "sms-FI" gives "FIN".
                Return Me.ItemID("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sq" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sq-AL" Then
                ' "sq" and "sq-AL" give "ALB".
                Return Me.ItemID("ALB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sq-AL" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sq-AL" Then
                Return Me.ItemID("ALB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Latn-CS" Then
                ' "sr" and "sr-Latn-CS" give "SRB".
                Return Me.ItemID("SRB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Cyrl-BA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "A  sr-Cyrl-BA" Then
                ' "sr-Cyrl-BA" gives "BIH".
                Return Me.ItemID("BIH")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Cyrl-CS" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "S  sr-Cyrl-CS" Then
                ' "sr-Cyrl-CS" gives "SRB".
                Return Me.ItemID("SRB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Latn-BA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "A  sr-Latn-BA" Then
                ' "sr-Latn-BA" gives "BIH".
                Return Me.ItemID("BIH")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sr-Latn-CS" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "S  sr-Latn-CS" Then
                Return Me.ItemID("SRB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-SE" Then
                ' "sv" and "sv-SE" give "SWE".
                Return Me.ItemID("SWE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-FI" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-FI" Then
                ' "sv-FI" gives "FIN", not "SWE", because the region part decides.
                Return Me.ItemID("FIN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-SE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sv-SE" Then
                Return Me.ItemID("SWE")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sw" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sw-KE" Then
                ' "sw" and "sw-KE" give "KEN".
                Return Me.ItemID("KEN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sw-KE" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "sw-KE" Then
                Return Me.ItemID("KEN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "syr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "syr-SY" Then
                ' "syr" and "syr-SY" give "SYR".
                Return Me.ItemID("SYR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "syr-SY" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "syr-SY" Then
                Return Me.ItemID("SYR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ta" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ta-IN" Then
                ' "ta" and "ta-IN" give "IND".
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ta-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ta-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "te" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "te-IN" Then
                ' "te" and "te-IN" give "IND".
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "te-IN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "te-IN" Then
                Return Me.ItemID("IND")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "th" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "th-TH" Then
                ' "th" and "th-TH" give "THA".
                Return Me.ItemID("THA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "th-TH" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "th-TH" Then
                Return Me.ItemID("THA")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tn-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tn-ZA" Then
                ' "tn-ZA" gives "ZAF".
                Return Me.ItemID("ZAF")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tr" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tr-TR" Then
                ' "tr" and "tr-TR" give "TUR".
                Return Me.ItemID("TUR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tr-TR" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tr-TR" Then
                Return Me.ItemID("TUR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tt" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tt-RU" Then
                ' "tt" and "tt-RU" give "RUS".
                Return Me.ItemID("RUS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tt-RU" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "tt-RU" Then
                Return Me.ItemID("RUS")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uk" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uk-UA" Then
                ' "uk" and "uk-UA" give "UKR".
                Return Me.ItemID("UKR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uk-UA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uk-UA" Then
                Return Me.ItemID("UKR")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ur" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ur-PK" Then
                ' "ur" and "ur-PK" give "PAK".
                Return Me.ItemID("PAK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ur-PK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "ur-PK" Then
                Return Me.ItemID("PAK")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uz" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uz-Latn-UZ" Then
                ' "uz" and "uz-Latn-UZ" give "UZB".
                Return Me.ItemID("UZB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uz-Cyrl-UZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "Z  uz-Cyrl-UZ" Then
                ' "uz-Cyrl-UZ" gives "UZB".
                Return Me.ItemID("UZB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "uz-Latn-UZ" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "Z  uz-Latn-UZ" Then
                Return Me.ItemID("UZB")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "vi" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "vi-VN" Then
                ' "vi" and "vi-VN" give "VNM".
                Return Me.ItemID("VNM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "vi-VN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "vi-VN" Then
                Return Me.ItemID("VNM")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "xh-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "xh-ZA" Then
                ' "xh-ZA" gives "ZAF".
                Return Me.ItemID("ZAF")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-CN" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-CN" Then
                ' "zh-CN" gives "CHN". No branch lists a bare "zh", so that name goes to the "USA"
                ' default.
                Return Me.ItemID("CHN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-HK" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-HK" Then
                ' "zh-HK" gives "HKG".
                Return Me.ItemID("HKG")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-CHS" Then
                ' "zh-CHS" gives "CHN".
                Return Me.ItemID("CHN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-CHT" Then
                ' "zh-CHT" also gives "CHN". It does not give "HKG" or "TWN".
                Return Me.ItemID("CHN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-MO" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-MO" Then
                ' "zh-MO" gives "MAC".
                Return Me.ItemID("MAC")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-SG" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-SG" Then
                ' "zh-SG" gives "SGP".
                Return Me.ItemID("SGP")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-TW" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zh-TW" Then
                ' "zh-TW" gives "TWN".
                Return Me.ItemID("TWN")
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zu-ZA" Or System.Threading.Thread.CurrentThread.CurrentCulture.Name = "zu-ZA" Then
                ' "zu-ZA" gives "ZAF". This is the last branch, and any name not matched by this
                ' point continues to the default after End If.
                Return Me.ItemID("ZAF")
            End If

            ' Reached only when the culture name matched no branch. The result is still Nothing if
            ' no state with ID "USA" is in the list, so callers must handle a missing default.
            Return Me.ItemID("USA")

        End Get
    End Property

#End Region

#Region "Methods"

    ' Add a new State to the Collection.
    Public Overloads Sub Add(ByVal oState As C_state)
        ' An existing Parent is kept, so a state already owned by another list is added here
        ' without being re-parented. Add does not check IDs. Call IsUnique first if duplicate
        ' codes must be kept out, because ItemID only ever returns the first of equal codes.
        If oState.Parent Is Nothing Then oState.Parent = Me
        ' Both paths insert the item and raise ListChanged through OnInsertComplete. Only a state
        ' flagged IsNew also raises RecordsCountChanged, so adding states that are not new leaves
        ' that event silent.
        If oState.IsNew Then
            ' List.Add goes through CollectionBase, so OnInsertComplete raises ListChanged with
            ' ItemAdded before RecordsCountChanged below. Handlers of either event see the item
            ' already in the list.
            List.Add(oState)
            ' Raised after the insert, so a handler that reads Count sees the new total. Adding to
            ' a list of 3 shows 4.
            RaiseEvent RecordsCountChanged()
        Else
            ' The same insert and the same ListChanged notification, but RecordsCountChanged is
            ' not raised.
            List.Add(oState)
        End If
    End Sub

    ' Remove a State from the Collection.
    Public Overloads Sub Remove(ByVal index As Integer)
        ' Valid indexes run from 0 to Count - 1. With 3 items, 0 to 2 remove an item, while -1 or
        ' 3 show a message box and remove nothing; the caller gets no exception. This overload
        ' does not delete from the database and does not raise RecordsCountChanged; only
        ' ListChanged fires.
        If index > Count - 1 Or index < 0 Then
            ' MsgBox is modal, so the call returns only after the user closes the box. The list is
            ' left unchanged.
            MsgBox("Index not valid!")
        Else
            ' Later items shift down by one. Removing index 1 from A, B, C leaves A, C, and C now
            ' sits at index 1.
            List.RemoveAt(index)
        End If
    End Sub

    ' Remove a State from the Collection.
    Public Overloads Sub Remove(ByRef oTemp As C_state)
        ' A new DBStates is created for every call, and this class keeps no reference to it after
        ' the method returns.
        Dim dbo As New DBStates()

        ' The database delete runs before the item leaves the list. If oTemp is not in this
        ' collection, IndexOf gives -1 and RemoveAt throws ArgumentOutOfRangeException. Delete has
        ' already been called by then, and nothing here undoes what it did.
        dbo.Delete(oTemp.ID_STATE)

        ' Me.RemoveAt is the CollectionBase method, not the index overload above, so a bad index
        ' throws rather than showing a message box. On success, OnRemoveComplete raises
        ' ListChanged with ItemDeleted.
        Me.RemoveAt(List.IndexOf(oTemp))

        ' The event depends on the state's own IsDeleted flag, which this method never sets. If
        ' the flag stays False, the list shrinks without RecordsCountChanged, though ListChanged
        ' has already fired.
        If oTemp.IsDeleted Then RaiseEvent RecordsCountChanged()

    End Sub

#End Region

#Region "Operators and Helper Functions"

    ''' <summary>
    ''' True when no other entry shares tmpTested's ID_STATE. The same instance is skipped by
    ''' reference, so a state already in the list does not clash with itself, but a different object
    ''' with the same code does. Example: the list holds a state "CZE". Testing that very object
    ''' gives True; testing a fresh object with "CZE" gives False. An empty list always gives True.
    ''' </summary>
    Public Function IsUnique(ByRef tmpTested As C_state) As Boolean
        ' Walks the entries in list order, so the cost grows with Count. A clash ends the walk at
        ' once.
        For Each State As C_state In List
            ' IsNot compares references, not IDs. This is what lets a stored state be tested
            ' against the list that already holds it.
            If State IsNot tmpTested Then
                ' Equal ID_STATE values on different objects count as a clash, whatever their
                ' other properties hold.
                If State.ID_STATE = tmpTested.ID_STATE Then Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Plain index access. An index outside 0 to Count - 1 throws ArgumentOutOfRangeException from
    ''' the underlying list, unlike Remove(index), which shows a message box instead.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As C_state
        Get
            ' DirectCast does no conversion. It returns the stored object itself, which Add only
            ' ever lets in as a C_state.
            Return DirectCast(List(index), C_state)
        End Get
    End Property

    ' Search the Collection for a State matching a passed search string.
    Public Overloads ReadOnly Property ItemID(ByVal index As String) As C_state
        Get
            ' Stays Nothing when no entry matches, including on an empty list. VychoziZeme hands
            ' that Nothing straight back to its caller.
            Dim Found As C_state = Nothing
            ' Scans in insertion order. With entries CZE(a), SVK, CZE(b), a lookup of "CZE"
            ' returns CZE(a) and never reaches CZE(b).
            For Each State As C_state In List
                If State.ID_STATE = index Then
                    Found = State
                    ' Exit For keeps the first match. Without it the loop would run on, and a
                    ' later duplicate would overwrite Found.
                    Exit For
                End If
            Next
            Return Found
        End Get
    End Property

#End Region

#Region "Update"

    ''' <summary>
    ''' Writes only entries flagged Dirty, each through its own Update; clean entries are left
    ''' alone. The result is always True and says nothing about whether any write succeeded.
    ''' </summary>
    Public Function Update() As Boolean
        ' InnerList is the raw list, so reading it runs none of the On* hooks and raises no
        ' ListChanged. An Update that added or removed entries of this list during the loop would
        ' make the enumerator throw InvalidOperationException.
        For Each oState As C_state In Me.InnerList
            ' Dirty is checked per entry, so writes happen one by one in list order. A failure in
            ' one Update stops the loop before the entries after it are written.
            If oState.Dirty Then oState.Update()
        Next
        Return True
    End Function

#End Region

#Region "IBindingList"
    ' Define the ListChanged event.
    Public Event ListChanged(ByVal sender As Object, _
                             ByVal e As ListChangedEventArgs) _
                             Implements IBindingList.ListChanged

    ''' <summary>
    ''' True because the overrides at the end of this region raise ListChanged for every insert,
    ''' removal, replacement and clear that goes through List.
    ''' </summary>
    ReadOnly Property SupportsChangeNotification() As Boolean _
                     Implements IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property

    ReadOnly Property AllowNew() As Boolean Implements IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Edits to a state's own properties raise no ListChanged here. This list only reports
    ''' replacing a whole element, and it does not listen to its items.
    ''' </summary>
    ReadOnly Property AllowEdit() As Boolean Implements IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' A binding consumer that removes a row goes through CollectionBase's IList members, not the
    ''' Remove overloads of this class. That path raises ListChanged but calls no DBStates.Delete
    ''' and raises no RecordsCountChanged.
    ''' </summary>
    ReadOnly Property AllowRemove() As Boolean Implements IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Creates and inserts nothing, so a binding consumer that asks for a new row gets Nothing.
    ''' Items enter the list only through Add.
    ''' </summary>
    Function AddNew() As Object Implements IBindingList.AddNew
        Return Nothing
    End Function

    ''' <summary>
    ''' Searching and sorting are reported as unsupported, so binding consumers are not expected to
    ''' call Find, ApplySort or the index members below, which all do nothing. Because their bodies
    ''' are empty, Find returns 0, SortDirection returns Ascending and SortProperty returns Nothing.
    ''' </summary>
    ReadOnly Property SupportsSearching() As Boolean Implements IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    ReadOnly Property SupportsSorting() As Boolean Implements IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

    ReadOnly Property IsSorted() As Boolean Implements IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property

    Sub AddIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements IBindingList.AddIndex

    End Sub

    Sub ApplySort(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection) Implements IBindingList.ApplySort

    End Sub

    Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements IBindingList.Find

    End Function

    Sub RemoveIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements IBindingList.RemoveIndex

    End Sub

    Sub RemoveSort() Implements IBindingList.RemoveSort

    End Sub

    ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements IBindingList.SortDirection
        Get

        End Get
    End Property

    ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements IBindingList.SortProperty
        Get

        End Get
    End Property

    ' Raise the ListChanged event when an item in the list changes.
    Protected Overrides Sub OnClearComplete()
        ' Clear empties the list through CollectionBase without any database delete and without
        ' RecordsCountChanged. Reset with index 0 tells a consumer to re-read the whole list.
        RaiseEvent ListChanged(Me, _
            New ListChangedEventArgs(ListChangedType.Reset, 0))
    End Sub

    ''' <summary>
    ''' Fires after every insert through List, with the new item's position, whether or not the
    ''' state IsNew.
    ''' </summary>
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, _
                                             ByVal value As Object)
        ' Add always appends, so the index here is Count - 1 after the insert. The fourth state
        ' added arrives with index 3.
        RaiseEvent ListChanged(Me, _
            New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub

    ''' <summary>
    ''' Fires after a removal with the index the item had before it was removed; both Remove
    ''' overloads end up here.
    ''' </summary>
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, _
                                             ByVal value As Object)
        ' The item is already gone when this fires. At that index a handler finds the element that
        ' moved up into the slot, or nothing if the removed item was last.
        RaiseEvent ListChanged(Me, _
            New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub

    ''' <summary>
    ''' Fires when an element is replaced through List(index) = value. The public Item property is
    ''' read-only, so only code inside the class can trigger it.
    ''' </summary>
    Protected Overrides Sub OnSetComplete(ByVal index As Integer, _
                                          ByVal oldValue As Object, _
                                          ByVal newValue As Object)
        ' Only the index is passed on; the old and new values are not. Unlike Add, this path does
        ' not set the new state's Parent.
        RaiseEvent ListChanged(Me, _
            New ListChangedEventArgs(ListChangedType.ItemChanged, index))
    End Sub

#End Region

End Class
