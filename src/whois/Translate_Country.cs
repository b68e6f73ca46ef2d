/*
 * Fills two shared lookup tables on MainForm with fixed data: one maps English country names to
 * display names, and the other maps top-level domain labels to those English names.
 * Init_translate_country adds pairs whose key and value are the same string. Init_tld_eng_name
 * adds pairs whose values are English names spelled exactly like keys in the first table. A caller
 * that holds a domain label can therefore look up its English name in tld_eng_name and then use
 * that name as the key into translate_country. Both methods only call Add on static members of
 * MainForm, so those members must exist before either method runs.
 */
namespace WhoIs
{
    /// <summary>
    /// Holds no state of its own; its two static methods write straight into
    /// MainForm.translate_country and MainForm.tld_eng_name, which are reached through the class
    /// name and are therefore static members shared by the whole program.
    /// </summary>
    class Translate_Country
    {
        /// <summary>
        /// Adds one pair per country or territory to MainForm.translate_country, always passing the
        /// same string as key and as value, so a lookup returns exactly the name it was given.
        /// MainForm.translate_country must already be created, or the first Add fails. If it is a
        /// Dictionary, calling this method a second time throws on the first key already present,
        /// so it belongs in one-time setup. To display a different name for a place, change only
        /// the second argument; the key has to keep matching the spelling used in
        /// Init_tld_eng_name.
        /// </summary>
        public static void Init_translate_country()
        {
            // Keys are plain English names in mixed case. If the collection uses the default
            // string comparer, matching is exact and case-sensitive, so "afghanistan" would not
            // find this entry.
            MainForm.translate_country.Add("Afghanistan", "Afghanistan");
            MainForm.translate_country.Add("Aland Islands", "Aland Islands");
            MainForm.translate_country.Add("Albania", "Albania");
            MainForm.translate_country.Add("Algeria", "Algeria");
            MainForm.translate_country.Add("American Samoa", "American Samoa");
            MainForm.translate_country.Add("Andorra", "Andorra");
            MainForm.translate_country.Add("Angola", "Angola");
            MainForm.translate_country.Add("Anguilla", "Anguilla");
            MainForm.translate_country.Add("Antarctica", "Antarctica");
            MainForm.translate_country.Add("Antigua and Barbuda", "Antigua and Barbuda");
            MainForm.translate_country.Add("Argentina", "Argentina");
            MainForm.translate_country.Add("Armenia", "Armenia");
            MainForm.translate_country.Add("Aruba", "Aruba");
            // Ascension Island is the value that "ac" resolves to in Init_tld_eng_name. Because
            // the names are the same, chaining the two tables turns "ac" into "Ascension Island"
            // and then back into "Ascension Island".
            MainForm.translate_country.Add("Ascension Island", "Ascension Island");
            MainForm.translate_country.Add("Australia", "Australia");
            MainForm.translate_country.Add("Austria", "Austria");
            MainForm.translate_country.Add("Azerbaijan", "Azerbaijan");
            MainForm.translate_country.Add("Bahamas", "Bahamas");
            MainForm.translate_country.Add("Bahrain", "Bahrain");
            MainForm.translate_country.Add("Bangladesh", "Bangladesh");
            MainForm.translate_country.Add("Barbados", "Barbados");
            MainForm.translate_country.Add("Belarus", "Belarus");
            MainForm.translate_country.Add("Belgium", "Belgium");
            MainForm.translate_country.Add("Belize", "Belize");
            MainForm.translate_country.Add("Benin", "Benin");
            MainForm.translate_country.Add("Bermuda", "Bermuda");
            MainForm.translate_country.Add("Bhutan", "Bhutan");
            MainForm.translate_country.Add("Bolivia", "Bolivia");
            MainForm.translate_country.Add("Bosnia and Herzegovina", "Bosnia and Herzegovina");
            MainForm.translate_country.Add("Botswana", "Botswana");
            MainForm.translate_country.Add("Brazil", "Brazil");
            MainForm.translate_country.Add("British Indian Ocean Territory", "British Indian Ocean Territory");
            MainForm.translate_country.Add("Brunei", "Brunei");
            MainForm.translate_country.Add("Bulgaria", "Bulgaria");
            MainForm.translate_country.Add("Burkina Faso", "Burkina Faso");
            MainForm.translate_country.Add("Burundi", "Burundi");
            MainForm.translate_country.Add("Cambodia", "Cambodia");
            MainForm.translate_country.Add("Cameroon", "Cameroon");
            MainForm.translate_country.Add("Canada", "Canada");
            MainForm.translate_country.Add("Cape Verde", "Cape Verde");
            // Catalonia is not a country but has its own entry. It is the target of the
            // three-letter key "cat" in Init_tld_eng_name, so a chained lookup of "cat" ends here.
            MainForm.translate_country.Add("Catalonia", "Catalonia");
            MainForm.translate_country.Add("Cayman Islands", "Cayman Islands");
            MainForm.translate_country.Add("Central African Republic", "Central African Republic");
            MainForm.translate_country.Add("Chad", "Chad");
            MainForm.translate_country.Add("Chile", "Chile");
            MainForm.translate_country.Add("China", "China");
            MainForm.translate_country.Add("Christmas Island", "Christmas Island");
            // The parenthesised part belongs to the key. A caller holding only "Cocos Islands"
            // would not match this entry.
            MainForm.translate_country.Add("Cocos (Keeling) Islands", "Cocos (Keeling) Islands");
            MainForm.translate_country.Add("Colombia", "Colombia");
            MainForm.translate_country.Add("Comoros", "Comoros");
            MainForm.translate_country.Add("Congo", "Congo");
            // Comma-style names keep the comma, the space and the capital "The" in the key. Any
            // lookup string must match that spelling character for character. The value "cd"
            // resolves to in Init_tld_eng_name uses the same form.
            MainForm.translate_country.Add("Congo, The Democratic Republic of the", "Congo, The Democratic Republic of the");
            MainForm.translate_country.Add("Cook Islands", "Cook Islands");
            MainForm.translate_country.Add("Costa Rica", "Costa Rica");
            // Written without accents, with a straight apostrophe. A name typed with an accented
            // letter or a curly apostrophe is a different string and would not match.
            MainForm.translate_country.Add("Cote d'Ivoire", "Cote d'Ivoire");
            MainForm.translate_country.Add("Croatia", "Croatia");
            MainForm.translate_country.Add("Cuba", "Cuba");
            MainForm.translate_country.Add("Cyprus", "Cyprus");
            MainForm.translate_country.Add("Czech Republic", "Czech Republic");
            MainForm.translate_country.Add("Denmark", "Denmark");
            MainForm.translate_country.Add("Djibouti", "Djibouti");
            MainForm.translate_country.Add("Dominica", "Dominica");
            MainForm.translate_country.Add("Dominican Republic", "Dominican Republic");
            // "East Timor" and "Timor-Leste" are separate keys here. In Init_tld_eng_name, "tp"
            // resolves to the first and "tl" to the second, so the two labels yield different
            // names for the same region.
            MainForm.translate_country.Add("East Timor", "East Timor");
            MainForm.translate_country.Add("Ecuador", "Ecuador");
            MainForm.translate_country.Add("Egypt", "Egypt");
            MainForm.translate_country.Add("El Salvador", "El Salvador");
            MainForm.translate_country.Add("Equatorial Guinea", "Equatorial Guinea");
            MainForm.translate_country.Add("Eritrea", "Eritrea");
            MainForm.translate_country.Add("Estonia", "Estonia");
            MainForm.translate_country.Add("Ethiopia", "Ethiopia");
            // European Union is not a country, but "eu" resolves to it in Init_tld_eng_name.
            // Without this entry, a chained lookup of "eu" would fail at the second step.
            MainForm.translate_country.Add("European Union", "European Union");
            // The alternative name in parentheses is part of the key and of the displayed value,
            // exactly as "fk" expects.
            MainForm.translate_country.Add("Falkland Islands (Malvinas)", "Falkland Islands (Malvinas)");
            MainForm.translate_country.Add("Faroe Islands", "Faroe Islands");
            MainForm.translate_country.Add("Fiji", "Fiji");
            MainForm.translate_country.Add("Finland", "Finland");
            MainForm.translate_country.Add("France", "France");
            MainForm.translate_country.Add("French Guiana", "French Guiana");
            MainForm.translate_country.Add("French Polynesia", "French Polynesia");
            MainForm.translate_country.Add("French Southern Territories", "French Southern Territories");
            MainForm.translate_country.Add("Gabon", "Gabon");
            MainForm.translate_country.Add("Gambia", "Gambia");
            MainForm.translate_country.Add("Georgia", "Georgia");
            MainForm.translate_country.Add("Germany", "Germany");
            MainForm.translate_country.Add("Ghana", "Ghana");
            MainForm.translate_country.Add("Gibraltar", "Gibraltar");
            MainForm.translate_country.Add("Greece", "Greece");
            MainForm.translate_country.Add("Greenland", "Greenland");
            MainForm.translate_country.Add("Grenada", "Grenada");
            MainForm.translate_country.Add("Guadeloupe", "Guadeloupe");
            MainForm.translate_country.Add("Guam", "Guam");
            MainForm.translate_country.Add("Guatemala", "Guatemala");
            MainForm.translate_country.Add("Guernsey", "Guernsey");
            MainForm.translate_country.Add("Guinea", "Guinea");
            MainForm.translate_country.Add("Guinea-Bissau", "Guinea-Bissau");
            MainForm.translate_country.Add("Guyana", "Guyana");
            MainForm.translate_country.Add("Haiti", "Haiti");
            MainForm.translate_country.Add("Heard Island and McDonald Islands", "Heard Island and McDonald Islands");
            // The key includes the parenthesised text, so "va" resolves to the whole string,
            // including "(Vatican City State)".
            MainForm.translate_country.Add("Holy See (Vatican City State)", "Holy See (Vatican City State)");
            MainForm.translate_country.Add("Honduras", "Honduras");
            MainForm.translate_country.Add("Hong Kong", "Hong Kong");
            MainForm.translate_country.Add("Hungary", "Hungary");
            MainForm.translate_country.Add("Iceland", "Iceland");
            MainForm.translate_country.Add("India", "India");
            MainForm.translate_country.Add("Indonesia", "Indonesia");
            // This is the same inverted "Name, qualifier" form as the other comma entries. Both
            // "ir" and one internationalized label in Init_tld_eng_name resolve to this exact
            // string.
            MainForm.translate_country.Add("Iran, Islamic Republic of", "Iran, Islamic Republic of");
            MainForm.translate_country.Add("Iraq", "Iraq");
            MainForm.translate_country.Add("Ireland", "Ireland");
            MainForm.translate_country.Add("Isle of Man", "Isle of Man");
            MainForm.translate_country.Add("Israel", "Israel");
            MainForm.translate_country.Add("Italy", "Italy");
            MainForm.translate_country.Add("Jamaica", "Jamaica");
            MainForm.translate_country.Add("Japan", "Japan");
            MainForm.translate_country.Add("Jersey", "Jersey");
            MainForm.translate_country.Add("Jordan", "Jordan");
            MainForm.translate_country.Add("Kazakhstan", "Kazakhstan");
            MainForm.translate_country.Add("Kenya", "Kenya");
            MainForm.translate_country.Add("Kiribati", "Kiribati");
            // The two Korea entries differ only after the comma. Code that splits or shortens
            // names at the comma would merge them into one "Korea".
            MainForm.translate_country.Add("Korea, Democratic People's Republic of", "Korea, Democratic People's Republic of");
            MainForm.translate_country.Add("Korea, Republic of", "Korea, Republic of");
            MainForm.translate_country.Add("Kuwait", "Kuwait");
            MainForm.translate_country.Add("Kyrgyzstan", "Kyrgyzstan");
            MainForm.translate_country.Add("Lao People's Democratic Republic", "Lao People's Democratic Republic");
            MainForm.translate_country.Add("Latvia", "Latvia");
            MainForm.translate_country.Add("Lebanon", "Lebanon");
            MainForm.translate_country.Add("Lesotho", "Lesotho");
            MainForm.translate_country.Add("Liberia", "Liberia");
            MainForm.translate_country.Add("Libyan Arab Jamahiriya", "Libyan Arab Jamahiriya");
            MainForm.translate_country.Add("Liechtenstein", "Liechtenstein");
            MainForm.translate_country.Add("Lithuania", "Lithuania");
            MainForm.translate_country.Add("Luxembourg", "Luxembourg");
            MainForm.translate_country.Add("Macao", "Macao");
            // This long comma form is what "mk" resolves to. Shortening it here without also
            // changing that value would break chained lookups for "mk".
            MainForm.translate_country.Add("Macedonia, The Former Yugoslav Republic of", "Macedonia, The Former Yugoslav Republic of");
            MainForm.translate_country.Add("Madagascar", "Madagascar");
            MainForm.translate_country.Add("Malawi", "Malawi");
            MainForm.translate_country.Add("Malaysia", "Malaysia");
            MainForm.translate_country.Add("Maldives", "Maldives");
            MainForm.translate_country.Add("Mali", "Mali");
            MainForm.translate_country.Add("Malta", "Malta");
            MainForm.translate_country.Add("Marshall Islands", "Marshall Islands");
            MainForm.translate_country.Add("Martinique", "Martinique");
            MainForm.translate_country.Add("Mauritania", "Mauritania");
            MainForm.translate_country.Add("Mauritius", "Mauritius");
            MainForm.translate_country.Add("Mayotte", "Mayotte");
            MainForm.translate_country.Add("Mexico", "Mexico");
            // This name has no comma between "Micronesia" and "Federated", unlike the other
            // inverted names. "fm" in Init_tld_eng_name uses this exact spelling, so both must
            // change together.
            MainForm.translate_country.Add("Micronesia Federated States of", "Micronesia Federated States of");
            MainForm.translate_country.Add("Moldova, Republic of", "Moldova, Republic of");
            MainForm.translate_country.Add("Monaco", "Monaco");
            MainForm.translate_country.Add("Mongolia", "Mongolia");
            MainForm.translate_country.Add("Montenegro", "Montenegro");
            MainForm.translate_country.Add("Montserrat", "Montserrat");
            MainForm.translate_country.Add("Morocco", "Morocco");
            MainForm.translate_country.Add("Mozambique", "Mozambique");
            MainForm.translate_country.Add("Myanmar", "Myanmar");
            MainForm.translate_country.Add("Namibia", "Namibia");
            MainForm.translate_country.Add("Nauru", "Nauru");
            MainForm.translate_country.Add("Nepal", "Nepal");
            MainForm.translate_country.Add("Netherlands", "Netherlands");
            // "an" resolves to Netherlands Antilles, and that name is kept here so the chained
            // lookup still succeeds.
            MainForm.translate_country.Add("Netherlands Antilles", "Netherlands Antilles");
            MainForm.translate_country.Add("New Caledonia", "New Caledonia");
            MainForm.translate_country.Add("New Zealand", "New Zealand");
            MainForm.translate_country.Add("Nicaragua", "Nicaragua");
            MainForm.translate_country.Add("Niger", "Niger");
            MainForm.translate_country.Add("Nigeria", "Nigeria");
            MainForm.translate_country.Add("Niue", "Niue");
            MainForm.translate_country.Add("Norfolk Island", "Norfolk Island");
            MainForm.translate_country.Add("Northern Mariana Islands", "Northern Mariana Islands");
            MainForm.translate_country.Add("Norway", "Norway");
            MainForm.translate_country.Add("Oman", "Oman");
            MainForm.translate_country.Add("Pakistan", "Pakistan");
            MainForm.translate_country.Add("Palau", "Palau");
            // The comma and the trailing "Occupied" are part of the key. Two labels in
            // Init_tld_eng_name, "ps" and one internationalized form, resolve to it.
            MainForm.translate_country.Add("Palestinian Territory, Occupied", "Palestinian Territory, Occupied");
            MainForm.translate_country.Add("Panama", "Panama");
            MainForm.translate_country.Add("Papua New Guinea", "Papua New Guinea");
            MainForm.translate_country.Add("Paraguay", "Paraguay");
            MainForm.translate_country.Add("Peru", "Peru");
            MainForm.translate_country.Add("Philippines", "Philippines");
            MainForm.translate_country.Add("Pitcairn Islands", "Pitcairn Islands");
            MainForm.translate_country.Add("Poland", "Poland");
            MainForm.translate_country.Add("Portugal", "Portugal");
            MainForm.translate_country.Add("Puerto Rico", "Puerto Rico");
            MainForm.translate_country.Add("Qatar", "Qatar");
            MainForm.translate_country.Add("Reunion", "Reunion");
            MainForm.translate_country.Add("Romania", "Romania");
            MainForm.translate_country.Add("Russian Federation", "Russian Federation");
            MainForm.translate_country.Add("Rwanda", "Rwanda");
            MainForm.translate_country.Add("Saint Helena", "Saint Helena");
            MainForm.translate_country.Add("Saint Kitts and Nevis", "Saint Kitts and Nevis");
            MainForm.translate_country.Add("Saint Lucia", "Saint Lucia");
            MainForm.translate_country.Add("Saint Pierre and Miquelon", "Saint Pierre and Miquelon");
            MainForm.translate_country.Add("Saint Vincent and the Grenadines", "Saint Vincent and the Grenadines");
            MainForm.translate_country.Add("Samoa", "Samoa");
            MainForm.translate_country.Add("San Marino", "San Marino");
            MainForm.translate_country.Add("Sao Tome and Principe", "Sao Tome and Principe");
            MainForm.translate_country.Add("Saudi Arabia", "Saudi Arabia");
            MainForm.translate_country.Add("Senegal", "Senegal");
            MainForm.translate_country.Add("Serbia", "Serbia");
            MainForm.translate_country.Add("Seychelles", "Seychelles");
            MainForm.translate_country.Add("Sierra Leone", "Sierra Leone");
            MainForm.translate_country.Add("Singapore", "Singapore");
            MainForm.translate_country.Add("Slovakia", "Slovakia");
            MainForm.translate_country.Add("Slovenia", "Slovenia");
            MainForm.translate_country.Add("Solomon Islands", "Solomon Islands");
            MainForm.translate_country.Add("Somalia", "Somalia");
            MainForm.translate_country.Add("South Africa", "South Africa");
            MainForm.translate_country.Add("South Georgia and the South Sandwich Islands", "South Georgia and the South Sandwich Islands");
            // "su" in Init_tld_eng_name resolves to Soviet Union, which is listed here alongside
            // Russian Federation as a separate key.
            MainForm.translate_country.Add("Soviet Union", "Soviet Union");
            MainForm.translate_country.Add("Spain", "Spain");
            MainForm.translate_country.Add("Sri Lanka", "Sri Lanka");
            MainForm.translate_country.Add("Sudan", "Sudan");
            MainForm.translate_country.Add("Suriname", "Suriname");
            // This spelling is what "sz" resolves to. Changing only the value here would alter the
            // display text, while changing the key would break the "sz" chain.
            MainForm.translate_country.Add("Swaziland", "Swaziland");
            MainForm.translate_country.Add("Sweden", "Sweden");
            MainForm.translate_country.Add("Switzerland", "Switzerland");
            MainForm.translate_country.Add("Syrian Arab Republic", "Syrian Arab Republic");
            MainForm.translate_country.Add("Taiwan", "Taiwan");
            MainForm.translate_country.Add("Tajikistan", "Tajikistan");
            MainForm.translate_country.Add("Tanzania, United Republic of", "Tanzania, United Republic of");
            MainForm.translate_country.Add("Thailand", "Thailand");
            // Timor-Leste sits alongside East Timor. Each is a separate key that returns itself.
            MainForm.translate_country.Add("Timor-Leste", "Timor-Leste");
            MainForm.translate_country.Add("Togo", "Togo");
            MainForm.translate_country.Add("Tokelau", "Tokelau");
            MainForm.translate_country.Add("Tonga", "Tonga");
            MainForm.translate_country.Add("Trinidad and Tobago", "Trinidad and Tobago");
            MainForm.translate_country.Add("Tunisia", "Tunisia");
            MainForm.translate_country.Add("Turkey", "Turkey");
            MainForm.translate_country.Add("Turkmenistan", "Turkmenistan");
            MainForm.translate_country.Add("Turks and Caicos Islands", "Turks and Caicos Islands");
            MainForm.translate_country.Add("Tuvalu", "Tuvalu");
            MainForm.translate_country.Add("Uganda", "Uganda");
            MainForm.translate_country.Add("Ukraine", "Ukraine");
            MainForm.translate_country.Add("United Arab Emirates", "United Arab Emirates");
            // United Kingdom is the single target of both "gb" and "uk" in Init_tld_eng_name, so
            // one entry here serves two domain labels.
            MainForm.translate_country.Add("United Kingdom", "United Kingdom");
            MainForm.translate_country.Add("United States", "United States");
            MainForm.translate_country.Add("Uruguay", "Uruguay");
            MainForm.translate_country.Add("Uzbekistan", "Uzbekistan");
            MainForm.translate_country.Add("Vanuatu", "Vanuatu");
            // The comma form with "Bolivarian Republic of" is the exact string "ve" resolves to.
            MainForm.translate_country.Add("Venezuela, Bolivarian Republic of", "Venezuela, Bolivarian Republic of");
            MainForm.translate_country.Add("Viet Nam", "Viet Nam");
            // The two Virgin Islands entries differ only after the comma. The periods in "U.S."
            // belong to the second key.
            MainForm.translate_country.Add("Virgin Islands, British", "Virgin Islands, British");
            MainForm.translate_country.Add("Virgin Islands, U.S.", "Virgin Islands, U.S.");
            MainForm.translate_country.Add("Wallis and Futuna", "Wallis and Futuna");
            MainForm.translate_country.Add("Yemen", "Yemen");
            MainForm.translate_country.Add("Zambia", "Zambia");
            // Last pair. The method returns without checking how many entries were added or
            // whether every name from Init_tld_eng_name is covered.
            MainForm.translate_country.Add("Zimbabwe", "Zimbabwe");
        }

        /// <summary>
        /// Adds pairs to MainForm.tld_eng_name that map a lowercase domain label, written without a
        /// leading dot, to an English name. A label such as "de" gives "Germany", which can then be
        /// passed as the key to translate_country. MainForm.tld_eng_name must exist before the
        /// call. If it is a Dictionary, a repeated call throws on the first existing key. Several
        /// labels can share one value, so the mapping cannot be reversed into one label per
        /// country.
        /// </summary>
        public static void Init_tld_eng_name()
        {
            // Keys are lowercase and carry no leading dot. Under a default, case-sensitive
            // comparer, a caller must pass "ac" and not "AC" or ".ac" to find this entry.
            MainForm.tld_eng_name.Add("ac", "Ascension Island");
            MainForm.tld_eng_name.Add("ad", "Andorra");
            MainForm.tld_eng_name.Add("ae", "United Arab Emirates");
            // Keys beginning with "xn--" are the ASCII-compatible Punycode forms of
            // internationalized domain labels. A caller holding the label in Unicode script must
            // convert it to this form, for example with System.Globalization.IdnMapping.GetAscii,
            // before looking it up.
            MainForm.tld_eng_name.Add("xn--mgbaam7a8h", "United Arab Emirates");
            MainForm.tld_eng_name.Add("af", "Afghanistan");
            MainForm.tld_eng_name.Add("ag", "Antigua and Barbuda");
            MainForm.tld_eng_name.Add("ai", "Anguilla");
            MainForm.tld_eng_name.Add("al", "Albania");
            MainForm.tld_eng_name.Add("am", "Armenia");
            // "an" still resolves to Netherlands Antilles. The name must stay in translate_country
            // for the chain to work.
            MainForm.tld_eng_name.Add("an", "Netherlands Antilles");
            MainForm.tld_eng_name.Add("ao", "Angola");
            MainForm.tld_eng_name.Add("aq", "Antarctica");
            MainForm.tld_eng_name.Add("ar", "Argentina");
            MainForm.tld_eng_name.Add("as", "American Samoa");
            MainForm.tld_eng_name.Add("at", "Austria");
            MainForm.tld_eng_name.Add("au", "Australia");
            MainForm.tld_eng_name.Add("aw", "Aruba");
            MainForm.tld_eng_name.Add("ax", "Aland Islands");
            MainForm.tld_eng_name.Add("az", "Azerbaijan");
            MainForm.tld_eng_name.Add("ba", "Bosnia and Herzegovina");
            MainForm.tld_eng_name.Add("bb", "Barbados");
            MainForm.tld_eng_name.Add("bd", "Bangladesh");
            MainForm.tld_eng_name.Add("be", "Belgium");
            MainForm.tld_eng_name.Add("bf", "Burkina Faso");
            MainForm.tld_eng_name.Add("bg", "Bulgaria");
            MainForm.tld_eng_name.Add("bh", "Bahrain");
            MainForm.tld_eng_name.Add("bi", "Burundi");
            MainForm.tld_eng_name.Add("bj", "Benin");
            MainForm.tld_eng_name.Add("bm", "Bermuda");
            MainForm.tld_eng_name.Add("bn", "Brunei");
            MainForm.tld_eng_name.Add("bo", "Bolivia");
            MainForm.tld_eng_name.Add("br", "Brazil");
            MainForm.tld_eng_name.Add("bs", "Bahamas");
            MainForm.tld_eng_name.Add("bt", "Bhutan");
            MainForm.tld_eng_name.Add("bw", "Botswana");
            MainForm.tld_eng_name.Add("by", "Belarus");
            MainForm.tld_eng_name.Add("bz", "Belize");
            MainForm.tld_eng_name.Add("ca", "Canada");
            // "cat" is a three-letter key, and the "xn--" keys are longer still. Code that uses
            // this table must not assume every key is two letters.
            MainForm.tld_eng_name.Add("cat", "Catalonia");
            MainForm.tld_eng_name.Add("cc", "Cocos (Keeling) Islands");
            // The value must be spelled exactly as the matching key in Init_translate_country,
            // including the comma and "The", or the second step of a chained lookup finds nothing.
            MainForm.tld_eng_name.Add("cd", "Congo, The Democratic Republic of the");
            MainForm.tld_eng_name.Add("cf", "Central African Republic");
            MainForm.tld_eng_name.Add("cg", "Congo");
            MainForm.tld_eng_name.Add("ch", "Switzerland");
            MainForm.tld_eng_name.Add("ci", "Cote d'Ivoire");
            MainForm.tld_eng_name.Add("ck", "Cook Islands");
            MainForm.tld_eng_name.Add("cl", "Chile");
            MainForm.tld_eng_name.Add("cm", "Cameroon");
            MainForm.tld_eng_name.Add("cn", "China");
            // This is one of several internationalized labels that share a value with a two-letter
            // code. In this case "cn" and the next two keys all give "China".
            MainForm.tld_eng_name.Add("xn--fiqs8s", "China");
            MainForm.tld_eng_name.Add("xn--fiqz9s", "China");
            MainForm.tld_eng_name.Add("co", "Colombia");
            MainForm.tld_eng_name.Add("cr", "Costa Rica");
            MainForm.tld_eng_name.Add("cu", "Cuba");
            MainForm.tld_eng_name.Add("cv", "Cape Verde");
            MainForm.tld_eng_name.Add("cx", "Christmas Island");
            // "cz" is listed before "cy", so the order is not strictly alphabetical. For any keyed
            // collection, the order of Add calls has no effect on lookups.
            MainForm.tld_eng_name.Add("cz", "Czech Republic");
            MainForm.tld_eng_name.Add("cy", "Cyprus");
            MainForm.tld_eng_name.Add("de", "Germany");
            MainForm.tld_eng_name.Add("dj", "Djibouti");
            MainForm.tld_eng_name.Add("dk", "Denmark");
            MainForm.tld_eng_name.Add("dm", "Dominica");
            MainForm.tld_eng_name.Add("do", "Dominican Republic");
            MainForm.tld_eng_name.Add("dz", "Algeria");
            MainForm.tld_eng_name.Add("xn--lgbbat1ad8j", "Algeria");
            MainForm.tld_eng_name.Add("ec", "Ecuador");
            MainForm.tld_eng_name.Add("ee", "Estonia");
            MainForm.tld_eng_name.Add("eg", "Egypt");
            MainForm.tld_eng_name.Add("xn--wgbh1c", "Egypt");
            MainForm.tld_eng_name.Add("er", "Eritrea");
            MainForm.tld_eng_name.Add("es", "Spain");
            MainForm.tld_eng_name.Add("et", "Ethiopia");
            // "eu" resolves to European Union, a name that is not a country but has a matching key
            // in translate_country.
            MainForm.tld_eng_name.Add("eu", "European Union");
            MainForm.tld_eng_name.Add("fi", "Finland");
            MainForm.tld_eng_name.Add("fj", "Fiji");
            MainForm.tld_eng_name.Add("fk", "Falkland Islands (Malvinas)");
            MainForm.tld_eng_name.Add("fm", "Micronesia Federated States of");
            MainForm.tld_eng_name.Add("fo", "Faroe Islands");
            MainForm.tld_eng_name.Add("fr", "France");
            MainForm.tld_eng_name.Add("ga", "Gabon");
            // "gb" and "uk" both map to United Kingdom. Searching by value therefore finds two
            // labels.
            MainForm.tld_eng_name.Add("gb", "United Kingdom");
            MainForm.tld_eng_name.Add("gd", "Grenada");
            MainForm.tld_eng_name.Add("ge", "Georgia");
            // This internationalized label is short, but it follows the same rule as the other
            // "xn--" keys: it only matches its ASCII-compatible form.
            MainForm.tld_eng_name.Add("xn--node", "Georgia");
            MainForm.tld_eng_name.Add("gf", "French Guiana");
            MainForm.tld_eng_name.Add("gg", "Guernsey");
            MainForm.tld_eng_name.Add("gh", "Ghana");
            MainForm.tld_eng_name.Add("gi", "Gibraltar");
            MainForm.tld_eng_name.Add("gl", "Greenland");
            MainForm.tld_eng_name.Add("gm", "Gambia");
            MainForm.tld_eng_name.Add("gn", "Guinea");
            MainForm.tld_eng_name.Add("gp", "Guadeloupe");
            MainForm.tld_eng_name.Add("gq", "Equatorial Guinea");
            MainForm.tld_eng_name.Add("gr", "Greece");
            MainForm.tld_eng_name.Add("gs", "South Georgia and the South Sandwich Islands");
            MainForm.tld_eng_name.Add("gt", "Guatemala");
            MainForm.tld_eng_name.Add("gu", "Guam");
            MainForm.tld_eng_name.Add("gw", "Guinea-Bissau");
            MainForm.tld_eng_name.Add("gy", "Guyana");
            MainForm.tld_eng_name.Add("hk", "Hong Kong");
            MainForm.tld_eng_name.Add("xn--j6w193g", "Hong Kong");
            // This value is a long compound name. It has to match the key in
            // Init_translate_country character for character.
            MainForm.tld_eng_name.Add("hm", "Heard Island and McDonald Islands");
            MainForm.tld_eng_name.Add("hn", "Honduras");
            MainForm.tld_eng_name.Add("hr", "Croatia");
            MainForm.tld_eng_name.Add("ht", "Haiti");
            MainForm.tld_eng_name.Add("hu", "Hungary");
            MainForm.tld_eng_name.Add("id", "Indonesia");
            MainForm.tld_eng_name.Add("ie", "Ireland");
            MainForm.tld_eng_name.Add("il", "Israel");
            MainForm.tld_eng_name.Add("im", "Isle of Man");
            MainForm.tld_eng_name.Add("in", "India");
            // India has seven internationalized labels here plus "in", so eight keys all return
            // "India". This is the largest group sharing one value in the table.
            MainForm.tld_eng_name.Add("xn--mgbbh1a71e", "India");
            MainForm.tld_eng_name.Add("xn--h2brj9c", "India");
            MainForm.tld_eng_name.Add("xn--45brj9c", "India");
            MainForm.tld_eng_name.Add("xn--s9brj9c", "India");
            MainForm.tld_eng_name.Add("xn--gecrj9c", "India");
            MainForm.tld_eng_name.Add("xn--xkc2dl3a5ee0h", "India");
            MainForm.tld_eng_name.Add("xn--fpcrj9c3d", "India");
            MainForm.tld_eng_name.Add("io", "British Indian Ocean Territory");
            MainForm.tld_eng_name.Add("iq", "Iraq");
            MainForm.tld_eng_name.Add("ir", "Iran, Islamic Republic of");
            // One two-letter key and one internationalized key share the comma form of the name,
            // for example "ir" gives "Iran, Islamic Republic of".
            MainForm.tld_eng_name.Add("xn--mgba3a4f16a", "Iran, Islamic Republic of");
            MainForm.tld_eng_name.Add("is", "Iceland");
            MainForm.tld_eng_name.Add("it", "Italy");
            MainForm.tld_eng_name.Add("je", "Jersey");
            MainForm.tld_eng_name.Add("jm", "Jamaica");
            MainForm.tld_eng_name.Add("jo", "Jordan");
            MainForm.tld_eng_name.Add("xn--mgbayh7gpa", "Jordan");
            MainForm.tld_eng_name.Add("jp", "Japan");
            MainForm.tld_eng_name.Add("ke", "Kenya");
            MainForm.tld_eng_name.Add("kg", "Kyrgyzstan");
            MainForm.tld_eng_name.Add("kh", "Cambodia");
            MainForm.tld_eng_name.Add("ki", "Kiribati");
            MainForm.tld_eng_name.Add("km", "Comoros");
            MainForm.tld_eng_name.Add("kn", "Saint Kitts and Nevis");
            MainForm.tld_eng_name.Add("kp", "Korea, Democratic People's Republic of");
            MainForm.tld_eng_name.Add("kr", "Korea, Republic of");
            MainForm.tld_eng_name.Add("xn--3e0b707e", "Korea, Republic of");
            MainForm.tld_eng_name.Add("kw", "Kuwait");
            MainForm.tld_eng_name.Add("ky", "Cayman Islands");
            MainForm.tld_eng_name.Add("kz", "Kazakhstan");
            MainForm.tld_eng_name.Add("la", "Lao People's Democratic Republic");
            MainForm.tld_eng_name.Add("lb", "Lebanon");
            MainForm.tld_eng_name.Add("lc", "Saint Lucia");
            MainForm.tld_eng_name.Add("li", "Liechtenstein");
            MainForm.tld_eng_name.Add("lk", "Sri Lanka");
            // Sri Lanka has two internationalized labels in addition to "lk", giving three keys
            // that resolve to one name.
            MainForm.tld_eng_name.Add("xn--fzc2c9e2c", "Sri Lanka");
            MainForm.tld_eng_name.Add("xn--xkc2al3hye2a", "Sri Lanka");
            MainForm.tld_eng_name.Add("lr", "Liberia");
            MainForm.tld_eng_name.Add("ls", "Lesotho");
            MainForm.tld_eng_name.Add("lt", "Lithuania");
            MainForm.tld_eng_name.Add("lu", "Luxembourg");
            MainForm.tld_eng_name.Add("lv", "Latvia");
            // "ly" resolves to "Libyan Arab Jamahiriya". It is the matching spelling in
            // Init_translate_country that makes the chained lookup succeed.
            MainForm.tld_eng_name.Add("ly", "Libyan Arab Jamahiriya");
            MainForm.tld_eng_name.Add("ma", "Morocco");
            MainForm.tld_eng_name.Add("xn--mgbc0a9azcg", "Morocco");
            MainForm.tld_eng_name.Add("mc", "Monaco");
            MainForm.tld_eng_name.Add("md", "Moldova, Republic of");
            MainForm.tld_eng_name.Add("me", "Montenegro");
            MainForm.tld_eng_name.Add("mg", "Madagascar");
            MainForm.tld_eng_name.Add("mh", "Marshall Islands");
            MainForm.tld_eng_name.Add("mk", "Macedonia, The Former Yugoslav Republic of");
            MainForm.tld_eng_name.Add("ml", "Mali");
            MainForm.tld_eng_name.Add("mm", "Myanmar");
            MainForm.tld_eng_name.Add("mn", "Mongolia");
            MainForm.tld_eng_name.Add("mo", "Macao");
            MainForm.tld_eng_name.Add("mp", "Northern Mariana Islands");
            MainForm.tld_eng_name.Add("mq", "Martinique");
            MainForm.tld_eng_name.Add("mr", "Mauritania");
            MainForm.tld_eng_name.Add("ms", "Montserrat");
            MainForm.tld_eng_name.Add("mt", "Malta");
            MainForm.tld_eng_name.Add("mu", "Mauritius");
            MainForm.tld_eng_name.Add("mv", "Maldives");
            MainForm.tld_eng_name.Add("mw", "Malawi");
            MainForm.tld_eng_name.Add("mx", "Mexico");
            MainForm.tld_eng_name.Add("my", "Malaysia");
            MainForm.tld_eng_name.Add("mz", "Mozambique");
            MainForm.tld_eng_name.Add("na", "Namibia");
            MainForm.tld_eng_name.Add("nc", "New Caledonia");
            MainForm.tld_eng_name.Add("ne", "Niger");
            MainForm.tld_eng_name.Add("nf", "Norfolk Island");
            MainForm.tld_eng_name.Add("ng", "Nigeria");
            MainForm.tld_eng_name.Add("ni", "Nicaragua");
            MainForm.tld_eng_name.Add("nl", "Netherlands");
            MainForm.tld_eng_name.Add("no", "Norway");
            MainForm.tld_eng_name.Add("np", "Nepal");
            MainForm.tld_eng_name.Add("nr", "Nauru");
            MainForm.tld_eng_name.Add("nu", "Niue");
            MainForm.tld_eng_name.Add("nz", "New Zealand");
            MainForm.tld_eng_name.Add("om", "Oman");
            MainForm.tld_eng_name.Add("xn--mgb9awbf", "Oman");
            MainForm.tld_eng_name.Add("pa", "Panama");
            MainForm.tld_eng_name.Add("pe", "Peru");
            MainForm.tld_eng_name.Add("pf", "French Polynesia");
            MainForm.tld_eng_name.Add("pg", "Papua New Guinea");
            MainForm.tld_eng_name.Add("ph", "Philippines");
            MainForm.tld_eng_name.Add("pk", "Pakistan");
            MainForm.tld_eng_name.Add("xn--mgbai9azgqp6j", "Pakistan");
            MainForm.tld_eng_name.Add("pl", "Poland");
            MainForm.tld_eng_name.Add("pm", "Saint Pierre and Miquelon");
            MainForm.tld_eng_name.Add("pn", "Pitcairn Islands");
            MainForm.tld_eng_name.Add("pr", "Puerto Rico");
            MainForm.tld_eng_name.Add("ps", "Palestinian Territory, Occupied");
            MainForm.tld_eng_name.Add("xn--ygbi2ammx", "Palestinian Territory, Occupied");
            MainForm.tld_eng_name.Add("pt", "Portugal");
            MainForm.tld_eng_name.Add("pw", "Palau");
            MainForm.tld_eng_name.Add("py", "Paraguay");
            MainForm.tld_eng_name.Add("qa", "Qatar");
            MainForm.tld_eng_name.Add("xn--wgbl6a", "Qatar");
            MainForm.tld_eng_name.Add("re", "Reunion");
            MainForm.tld_eng_name.Add("ro", "Romania");
            MainForm.tld_eng_name.Add("rs", "Serbia");
            MainForm.tld_eng_name.Add("xn--90a3ac", "Serbia");
            MainForm.tld_eng_name.Add("ru", "Russian Federation");
            MainForm.tld_eng_name.Add("xn--p1ai", "Russian Federation");
            MainForm.tld_eng_name.Add("rw", "Rwanda");
            MainForm.tld_eng_name.Add("sa", "Saudi Arabia");
            MainForm.tld_eng_name.Add("xn--mgberp4a5d4ar", "Saudi Arabia");
            MainForm.tld_eng_name.Add("sb", "Solomon Islands");
            MainForm.tld_eng_name.Add("sc", "Seychelles");
            MainForm.tld_eng_name.Add("sd", "Sudan");
            MainForm.tld_eng_name.Add("se", "Sweden");
            MainForm.tld_eng_name.Add("sg", "Singapore");
            // Two internationalized labels follow "sg", so three keys in total give "Singapore".
            MainForm.tld_eng_name.Add("xn--clchc0ea0b2g2a9gcd", "Singapore");
            MainForm.tld_eng_name.Add("xn--yfro4i67o", "Singapore");
            MainForm.tld_eng_name.Add("sh", "Saint Helena");
            MainForm.tld_eng_name.Add("si", "Slovenia");
            MainForm.tld_eng_name.Add("sk", "Slovakia");
            MainForm.tld_eng_name.Add("sl", "Sierra Leone");
            MainForm.tld_eng_name.Add("sm", "San Marino");
            MainForm.tld_eng_name.Add("sn", "Senegal");
            MainForm.tld_eng_name.Add("so", "Somalia");
            MainForm.tld_eng_name.Add("sr", "Suriname");
            MainForm.tld_eng_name.Add("st", "Sao Tome and Principe");
            // "su" maps to Soviet Union and not to Russian Federation. "ru" and its
            // internationalized form are the keys that give Russian Federation.
            MainForm.tld_eng_name.Add("su", "Soviet Union");
            MainForm.tld_eng_name.Add("sv", "El Salvador");
            MainForm.tld_eng_name.Add("sy", "Syrian Arab Republic");
            MainForm.tld_eng_name.Add("xn--ogbpf8fl", "Syrian Arab Republic");
            MainForm.tld_eng_name.Add("sz", "Swaziland");
            MainForm.tld_eng_name.Add("tc", "Turks and Caicos Islands");
            MainForm.tld_eng_name.Add("td", "Chad");
            MainForm.tld_eng_name.Add("tf", "French Southern Territories");
            MainForm.tld_eng_name.Add("tg", "Togo");
            MainForm.tld_eng_name.Add("th", "Thailand");
            MainForm.tld_eng_name.Add("xn--o3cw4h", "Thailand");
            MainForm.tld_eng_name.Add("tj", "Tajikistan");
            MainForm.tld_eng_name.Add("tk", "Tokelau");
            MainForm.tld_eng_name.Add("tl", "Timor-Leste");
            MainForm.tld_eng_name.Add("tm", "Turkmenistan");
            MainForm.tld_eng_name.Add("tn", "Tunisia");
            MainForm.tld_eng_name.Add("xn--pgbs0dh", "Tunisia");
            MainForm.tld_eng_name.Add("to", "Tonga");
            // "tp" and "tl" map to different strings, East Timor and Timor-Leste. Grouping by
            // value would therefore treat them as two places.
            MainForm.tld_eng_name.Add("tp", "East Timor");
            MainForm.tld_eng_name.Add("tr", "Turkey");
            MainForm.tld_eng_name.Add("tt", "Trinidad and Tobago");
            MainForm.tld_eng_name.Add("tv", "Tuvalu");
            MainForm.tld_eng_name.Add("tw", "Taiwan");
            // Taiwan gets two internationalized labels besides "tw", so three keys share that
            // value.
            MainForm.tld_eng_name.Add("xn--kprw13d", "Taiwan");
            MainForm.tld_eng_name.Add("xn--kpry57d", "Taiwan");
            MainForm.tld_eng_name.Add("tz", "Tanzania, United Republic of");
            MainForm.tld_eng_name.Add("ua", "Ukraine");
            MainForm.tld_eng_name.Add("xn--j1amh", "Ukraine");
            MainForm.tld_eng_name.Add("ug", "Uganda");
            // A second key for United Kingdom. Both "gb" and "uk" give the same string, which then
            // finds one entry in translate_country.
            MainForm.tld_eng_name.Add("uk", "United Kingdom");
            MainForm.tld_eng_name.Add("us", "United States");
            MainForm.tld_eng_name.Add("uy", "Uruguay");
            MainForm.tld_eng_name.Add("uz", "Uzbekistan");
            MainForm.tld_eng_name.Add("va", "Holy See (Vatican City State)");
            MainForm.tld_eng_name.Add("vc", "Saint Vincent and the Grenadines");
            MainForm.tld_eng_name.Add("ve", "Venezuela, Bolivarian Republic of");
            MainForm.tld_eng_name.Add("vg", "Virgin Islands, British");
            MainForm.tld_eng_name.Add("vi", "Virgin Islands, U.S.");
            MainForm.tld_eng_name.Add("vn", "Viet Nam");
            MainForm.tld_eng_name.Add("vu", "Vanuatu");
            MainForm.tld_eng_name.Add("wf", "Wallis and Futuna");
            MainForm.tld_eng_name.Add("ws", "Samoa");
            MainForm.tld_eng_name.Add("ye", "Yemen");
            MainForm.tld_eng_name.Add("yt", "Mayotte");
            MainForm.tld_eng_name.Add("za", "South Africa");
            MainForm.tld_eng_name.Add("zm", "Zambia");
            // Last pair. A label not added here, such as a generic top-level domain like "com",
            // has no entry, so lookup code must handle a missing key.
            MainForm.tld_eng_name.Add("zw", "Zimbabwe");
        }

    }
}
