' Looks up a domain name or dotted IPv4 address over the whois protocol from a Windows Forms
' window and shows the reply. On load the form fills a table of domain endings, each with its
' whois server and a phrase that server prints for an unregistered name. It also reads the
' interface language and, on one day of the month, starts an update check on another thread. A
' query, from the button or the Enter key, goes through procesar: the input is classified and a
' server chosen, doWhoisQuery sends the query, and GetInfoServer looks for a referral to a second
' server. The joined text is then either shown or, when the free-name phrase appears, answered
' with an offer to register. All user-facing text comes from Idioma, keyed by a message number and
' the language number held in IdmAct.
Imports System.Text.RegularExpressions
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Threading

Namespace Whois
''' <summary>
''' Cargar_Datos writes dato and whoisTable once during Load, and procesar only reads them
''' afterwards, so both tables are complete before any query can run.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' One row per domain ending: column 0 holds the ending with its leading dot, column 1 the
    ''' whois host, and column 2 the text whose presence in a reply means the name is free. VB array
    ''' bounds are inclusive, so rows 0 to 168 exist; Cargar_Datos fills rows 0 to 167 and columns 0
    ''' to 2.
    ''' </summary>
    Dim dato(168, 3) As String
    ''' <summary>
    ''' Maps each ending string to its row number in dato. Hashtable stores the number as an Object,
    ''' hence the CInt when reading it back. Keys compare case-sensitively, so lookups must use the
    ''' same lower-case form the keys are written in.
    ''' </summary>
    Dim whoisTable As New Hashtable

    ''' <summary>
    ''' Order matters: the tables must be filled and IdmAct set before anything can call procesar or
    ''' Idioma, and Load runs before the user can press the button or Enter.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cargar_Datos()
        IdmAct = CargarIdioma()
        ' Day greater than 12 and less than 14 holds only on the 13th of a month, so the update
        ' check starts at most on that day's launches.
        If (Now().Day > 12 And Now().Day < 14) Then
            ' The check runs off the UI thread so a slow reply does not freeze the form. A new
            ' Thread is not a background thread by default, so the process stays alive until the
            ' check returns even if the form is closed.
            Dim Comprobar As New Thread(AddressOf ValidarActualizacion)
            Comprobar.Start()
        End If

    End Sub

    ''' <summary>
    ''' Each entry writes the three cells of one row and then adds the same ending with the same row
    ''' number to whoisTable; the two must agree, or lookups return another ending's server and
    ''' phrase. Hashtable.Add throws ArgumentException on a duplicate key, so a repeated ending
    ''' makes Load fail. One more row still fits at index 168; beyond that the dato declaration must
    ''' grow.
    ''' </summary>
    Private Sub Cargar_Datos()
        dato(0, 0) = ".ac"
        dato(0, 1) = "whois.nic.ac"
        dato(0, 2) = "Available"
        whoisTable.Add(".ac", 0)
        dato(1, 0) = ".ad"
        dato(1, 1) = "whois.ripe.net"
        dato(1, 2) = "No entries found"
        whoisTable.Add(".ad", 1)
        dato(2, 0) = ".ae"
        dato(2, 1) = "whois.aeda.net.ae"
        dato(2, 2) = "No Data Found"
        whoisTable.Add(".ae", 2)
        dato(3, 0) = ".aero"
        dato(3, 1) = "whois.aero"
        dato(3, 2) = "NOT FOUND"
        whoisTable.Add(".aero", 3)
        dato(4, 0) = ".af"
        dato(4, 1) = "whois.nic.af"
        dato(4, 2) = "Available"
        whoisTable.Add(".af", 4)
        dato(5, 0) = ".ag"
        dato(5, 1) = "whois.nic.ag"
        dato(5, 2) = "NOT FOUND"
        whoisTable.Add(".ag", 5)
        dato(6, 0) = ".ai"
        dato(6, 1) = "whois.ai"
        dato(6, 2) = "not registred"
        whoisTable.Add(".ai", 6)
        dato(7, 0) = ".am"
        dato(7, 1) = "whois.nic.am"
        dato(7, 2) = "No match"
        whoisTable.Add(".am", 7)
        dato(8, 0) = ".arpa"
        dato(8, 1) = "whois.iana.org"
        dato(8, 2) = "ARPA"
        whoisTable.Add(".arpa", 8)
        dato(9, 0) = ".as"
        dato(9, 1) = "whois.nic.as"
        dato(9, 2) = "Domain Not Found"
        whoisTable.Add(".as", 9)
        dato(10, 0) = ".asia"
        dato(10, 1) = "whois.nic.asia"
        dato(10, 2) = "NOT FOUND"
        whoisTable.Add(".asia", 10)
        dato(11, 0) = ".at"
        dato(11, 1) = "whois.nic.at"
        dato(11, 2) = "nothing found"
        whoisTable.Add(".at", 11)
        dato(12, 0) = ".au"
        dato(12, 1) = "whois.audns.net.au"
        dato(12, 2) = "No Data Found"
        whoisTable.Add(".au", 12)
        dato(13, 0) = ".be"
        dato(13, 1) = "whois.dns.be"
        dato(13, 2) = "AVAILABLE"
        whoisTable.Add(".be", 13)
        dato(14, 0) = ".bg"
        dato(14, 1) = "whois.register.bg"
        dato(14, 2) = "does not exist in database"
        whoisTable.Add(".bg", 14)
        dato(15, 0) = ".bi"
        dato(15, 1) = "whois1.nic.bi"
        dato(15, 2) = "Not Registered"
        whoisTable.Add(".bi", 15)
        dato(16, 0) = ".biz"
        dato(16, 1) = "whois.nic.biz"
        dato(16, 2) = "Not found"
        whoisTable.Add(".biz", 16)
        dato(17, 0) = ".bj"
        dato(17, 1) = "whois.nic.bj"
        dato(17, 2) = "Not Found"
        whoisTable.Add(".bj", 17)
        dato(18, 0) = ".bo"
        dato(18, 1) = "whois.nic.bo"
        dato(18, 2) = "Not found"
        whoisTable.Add(".bo", 18)
        dato(19, 0) = ".br"
        dato(19, 1) = "whois.nic.br"
        dato(19, 2) = "No match for"
        whoisTable.Add(".br", 19)
        dato(20, 0) = ".by"
        dato(20, 1) = "whois.ripe.net"
        dato(20, 2) = "No entries found"
        whoisTable.Add(".by", 20)
        dato(21, 0) = ".ca"
        dato(21, 1) = "whois.cira.ca"
        dato(21, 2) = "available"
        whoisTable.Add(".ca", 21)
        dato(22, 0) = ".cat"
        dato(22, 1) = "whois.cat"
        dato(22, 2) = "NOT FOUND"
        whoisTable.Add(".cat", 22)
        dato(23, 0) = ".cc"
        dato(23, 1) = "whois.nic.cc"
        dato(23, 2) = "No match"
        whoisTable.Add(".cc", 23)
        dato(24, 0) = ".cd"
        dato(24, 1) = "whois.nic.cd"
        dato(24, 2) = "Domain Not Found"
        whoisTable.Add(".cd", 24)
        dato(25, 0) = ".ch"
        dato(25, 1) = "whois.nic.ch"
        dato(25, 2) = "not have an entry"
        whoisTable.Add(".ch", 25)
        dato(26, 0) = ".ci"
        dato(26, 1) = "whois.nic.ci"
        dato(26, 2) = "not found"
        whoisTable.Add(".ci", 26)
        dato(27, 0) = ".cl"
        dato(27, 1) = "whois.nic.cl"
        dato(27, 2) = "no existe"
        whoisTable.Add(".cl", 27)
        dato(28, 0) = ".cn"
        dato(28, 1) = "whois.cnnic.cn"
        dato(28, 2) = "no matching record"
        whoisTable.Add(".cn", 28)
        dato(29, 0) = ".co"
        dato(29, 1) = "whois.nic.co"
        dato(29, 2) = "Not found"
        whoisTable.Add(".co", 29)
        dato(30, 0) = ".co.jp"
        dato(30, 1) = "whois.jprs.jp"
        dato(30, 2) = "No match"
        whoisTable.Add(".co.jp", 30)
        dato(31, 0) = ".co.uk"
        dato(31, 1) = "whois.nic.uk"
        dato(31, 2) = "No match"
        whoisTable.Add(".co.uk", 31)
        dato(32, 0) = ".com"
        dato(32, 1) = "whois.crsnic.net"
        dato(32, 2) = "No match for"
        whoisTable.Add(".com", 32)
        dato(33, 0) = ".com.tw"
        dato(33, 1) = "whois.twnic.net"
        dato(33, 2) = "No Found"
        whoisTable.Add(".com.tw", 33)
        dato(34, 0) = ".coop"
        dato(34, 1) = "whois.nic.coop"
        dato(34, 2) = "No domain records were found"
        whoisTable.Add(".coop", 34)
        dato(35, 0) = ".cx"
        dato(35, 1) = "whois.nic.cx"
        dato(35, 2) = "Available"
        whoisTable.Add(".cx", 35)
        dato(36, 0) = ".cz"
        dato(36, 1) = "whois.nic.cz"
        dato(36, 2) = "No entries found"
        whoisTable.Add(".cz", 36)
        dato(37, 0) = ".de"
        dato(37, 1) = "whois.nic.de"
        dato(37, 2) = "free"
        whoisTable.Add(".de", 37)
        dato(38, 0) = ".dk"
        dato(38, 1) = "whois.dk-hostmaster.dk"
        dato(38, 2) = "No entries found"
        whoisTable.Add(".dk", 38)
        dato(39, 0) = ".dm"
        dato(39, 1) = "whois.nic.dm"
        dato(39, 2) = "not found"
        whoisTable.Add(".dm", 39)
        dato(40, 0) = ".dz"
        dato(40, 1) = "whois.nic.dz"
        dato(40, 2) = "Not found"
        whoisTable.Add(".dz", 40)
        dato(41, 0) = ".ec"
        dato(41, 1) = "whois.nic.ec"
        dato(41, 2) = "Not Registered"
        whoisTable.Add(".ec", 41)
        dato(42, 0) = ".edu"
        dato(42, 1) = "whois.internic.net"
        dato(42, 2) = "No match"
        whoisTable.Add(".edu", 42)
        dato(43, 0) = ".ee"
        dato(43, 1) = "whois.tld.ee"
        dato(43, 2) = "No entries found"
        whoisTable.Add(".ee", 43)
        dato(44, 0) = ".es"
        dato(44, 1) = "whois.ripe.net"
        dato(44, 2) = "no entries found"
        whoisTable.Add(".es", 44)
        dato(45, 0) = ".eu"
        dato(45, 1) = "whois.eu"
        dato(45, 2) = "AVAILABLE"
        whoisTable.Add(".eu", 45)
        dato(46, 0) = ".fi"
        dato(46, 1) = "whois.fi"
        dato(46, 2) = "not found"
        whoisTable.Add(".fi", 46)
        dato(47, 0) = ".fm"
        dato(47, 1) = "whois.nic.fm"
        dato(47, 2) = "Not Registered"
        whoisTable.Add(".fm", 47)
        dato(48, 0) = ".fo"
        dato(48, 1) = "whois.nic.fo"
        dato(48, 2) = "No entries found"
        whoisTable.Add(".fo", 48)
        dato(49, 0) = ".fr"
        dato(49, 1) = "whois.nic.fr"
        dato(49, 2) = "No entries found"
        whoisTable.Add(".fr", 49)
        dato(50, 0) = ".gd"
        dato(50, 1) = "whois.adamsnames.com"
        dato(50, 2) = "not found"
        whoisTable.Add(".gd", 50)
        dato(51, 0) = ".gg"
        dato(51, 1) = "whois.gg"
        dato(51, 2) = "Not Registered"
        whoisTable.Add(".gg", 51)
        dato(52, 0) = ".gi"
        dato(52, 1) = "whois2.afilias-grs.net"
        dato(52, 2) = "NOT FOUND"
        whoisTable.Add(".gi", 52)
        dato(53, 0) = ".gl"
        dato(53, 1) = "whois.nic.gl"
        dato(53, 2) = "Not Registered"
        whoisTable.Add(".gl", 53)
        dato(54, 0) = ".gov"
        dato(54, 1) = "whois.dotgov.gov"
        dato(54, 2) = "No match for"
        whoisTable.Add(".gov", 54)
        dato(55, 0) = ".gr"
        dato(55, 1) = "whois.ripe.net"
        dato(55, 2) = "No entries found"
        whoisTable.Add(".gr", 55)
        dato(56, 0) = ".gs"
        dato(56, 1) = "whois.nic.gs"
        dato(56, 2) = "Available"
        whoisTable.Add(".gs", 56)
        dato(57, 0) = ".gy"
        dato(57, 1) = "whois.registry.gy"
        dato(57, 2) = "Available"
        whoisTable.Add(".gy", 57)
        dato(58, 0) = ".hk"
        dato(58, 1) = "whois.hkirc.hk"
        dato(58, 2) = "not been registered"
        whoisTable.Add(".hk", 58)
        dato(59, 0) = ".hn"
        dato(59, 1) = "whois.nic.hn"
        dato(59, 2) = "Not Registered"
        whoisTable.Add(".hn", 59)
        dato(60, 0) = ".hr"
        dato(60, 1) = "whois.dns.hr"
        dato(60, 2) = "no entries found"
        whoisTable.Add(".hr", 60)
        dato(61, 0) = ".ht"
        dato(61, 1) = "whois.nic.ht"
        dato(61, 2) = "Available"
        whoisTable.Add(".ht", 61)
        dato(62, 0) = ".hu"
        dato(62, 1) = "whois.nic.hu"
        dato(62, 2) = "Not found"
        whoisTable.Add(".hu", 62)
        dato(63, 0) = ".ie"
        dato(63, 1) = "whois.domainregistry.ie"
        dato(63, 2) = "is not a registered"
        whoisTable.Add(".ie", 63)
        dato(64, 0) = ".il"
        dato(64, 1) = "whois.isoc.org.il"
        dato(64, 2) = "No data was found"
        whoisTable.Add(".il", 64)
        dato(65, 0) = ".im"
        dato(65, 1) = "whois.nic.im"
        dato(65, 2) = "not fo"
        whoisTable.Add(".im", 65)
        dato(66, 0) = ".in"
        dato(66, 1) = "whois.inregistry.net"
        dato(66, 2) = "NOT FOUND"
        whoisTable.Add(".in", 66)
        dato(67, 0) = ".info"
        dato(67, 1) = "whois.afilias.net"
        dato(67, 2) = "NOT FOUND"
        whoisTable.Add(".info", 67)
        dato(68, 0) = ".int"
        dato(68, 1) = "whois.iana.org"
        dato(68, 2) = "INT"
        whoisTable.Add(".int", 68)
        dato(69, 0) = ".io"
        ' The leading space in this host name is harmless, because doWhoisQuery trims the server
        ' name before connecting.
        dato(69, 1) = " whois.nic.io"
        dato(69, 2) = "Not found"
        whoisTable.Add(".io", 69)
        dato(70, 0) = ".iq"
        dato(70, 1) = "whois.cmc.iq"
        dato(70, 2) = "Available"
        whoisTable.Add(".iq", 70)
        dato(71, 0) = ".ir"
        dato(71, 1) = "whois.nic.ir"
        dato(71, 2) = "no entries found"
        whoisTable.Add(".ir", 71)
        dato(72, 0) = ".is"
        dato(72, 1) = "whois.isnic.is"
        dato(72, 2) = "No entries found"
        whoisTable.Add(".is", 72)
        dato(73, 0) = ".it"
        dato(73, 1) = "whois.nic.it"
        dato(73, 2) = "AVAILABLE"
        whoisTable.Add(".it", 73)
        dato(74, 0) = ".je"
        dato(74, 1) = "whois.je"
        dato(74, 2) = "Not Registered"
        whoisTable.Add(".je", 74)
        dato(75, 0) = ".jobs"
        dato(75, 1) = "jobswhois.verisign-grs.com"
        dato(75, 2) = "No match for"
        whoisTable.Add(".jobs", 75)
        dato(76, 0) = ".jp"
        dato(76, 1) = "whois.jprs.jp"
        dato(76, 2) = "No match"
        whoisTable.Add(".jp", 76)
        dato(77, 0) = ".ke"
        dato(77, 1) = "whois.kenic.or.ke"
        dato(77, 2) = "Not Registered"
        whoisTable.Add(".ke", 77)
        dato(78, 0) = ".kg"
        dato(78, 1) = "whois.domain.kg"
        dato(78, 2) = "not found"
        whoisTable.Add(".kg", 78)
        dato(79, 0) = ".ki"
        dato(79, 1) = "whois.nic.ki"
        dato(79, 2) = "Available"
        whoisTable.Add(".ki", 79)
        dato(80, 0) = ".kr"
        dato(80, 1) = "whois.kr"
        dato(80, 2) = "is not registered"
        whoisTable.Add(".kr", 80)
        dato(81, 0) = ".kz"
        dato(81, 1) = "whois.nic.kz"
        dato(81, 2) = "Nothing found for"
        whoisTable.Add(".kz", 81)
        dato(82, 0) = ".la"
        dato(82, 1) = "whois.nic.la"
        dato(82, 2) = "DOMAIN NOT FOUND"
        whoisTable.Add(".la", 82)
        dato(83, 0) = ".lc"
        dato(83, 1) = "whois.nic.lc"
        dato(83, 2) = "NOT FOUND"
        whoisTable.Add(".lc", 83)
        dato(84, 0) = ".li"
        dato(84, 1) = "whois.nic.li"
        dato(84, 2) = "We do not have an entry "
        whoisTable.Add(".li", 84)
        dato(85, 0) = ".lk"
        dato(85, 1) = "whois.nic.lk"
        dato(85, 2) = "is not available"
        whoisTable.Add(".lk", 85)
        dato(86, 0) = ".lt"
        dato(86, 1) = "whois.domreg.lt"
        dato(86, 2) = "available"
        whoisTable.Add(".lt", 86)
        dato(87, 0) = ".lu"
        dato(87, 1) = "whois.dns.lu"
        dato(87, 2) = "No such domain"
        whoisTable.Add(".lu", 87)
        dato(88, 0) = ".lv"
        dato(88, 1) = "whois.nic.lv"
        dato(88, 2) = "free"
        whoisTable.Add(".lv", 88)
        dato(89, 0) = ".ly"
        dato(89, 1) = "whois.nic.ly"
        dato(89, 2) = "Not found"
        whoisTable.Add(".ly", 89)
        dato(90, 0) = ".ma"
        dato(90, 1) = "whois.iam.net.ma"
        dato(90, 2) = "No Objects Found"
        whoisTable.Add(".ma", 90)
        dato(91, 0) = ".md"
        dato(91, 1) = "whois.nic.md"
        dato(91, 2) = "No match for "
        whoisTable.Add(".md", 91)
        dato(92, 0) = ".me"
        dato(92, 1) = "whois.nic.me"
        dato(92, 2) = "NOT FOUND"
        whoisTable.Add(".me", 92)
        dato(93, 0) = ".mg"
        dato(93, 1) = "whois.nic.mg"
        dato(93, 2) = "Not Registered"
        whoisTable.Add(".mg", 93)
        dato(94, 0) = ".mil"
        dato(94, 1) = "whois.internic.net"
        dato(94, 2) = "No match"
        whoisTable.Add(".mil", 94)
        dato(95, 0) = ".mn"
        dato(95, 1) = "whois.nic.mn"
        dato(95, 2) = "Not Found"
        whoisTable.Add(".mn", 95)
        dato(96, 0) = ".mo"
        dato(96, 1) = "whois.monic.mo"
        dato(96, 2) = "No match for"
        whoisTable.Add(".mo", 96)
        dato(97, 0) = ".mobi"
        dato(97, 1) = "whois.dotmobiregistry.net"
        dato(97, 2) = "NOT FOUND"
        whoisTable.Add(".mobi", 97)
        dato(98, 0) = ".mp"
        dato(98, 1) = "whois.nic.mp"
        dato(98, 2) = "Not Found"
        whoisTable.Add(".mp", 98)
        dato(99, 0) = ".ms"
        dato(99, 1) = "whois.nic.ms"
        dato(99, 2) = "Not Registered"
        whoisTable.Add(".ms", 99)
        dato(100, 0) = ".mu"
        dato(100, 1) = "whois.nic.mu"
        dato(100, 2) = "Available"
        whoisTable.Add(".mu", 100)
        dato(101, 0) = ".museum"
        dato(101, 1) = "whois.museum"
        dato(101, 2) = "NOT FOUND"
        whoisTable.Add(".museum", 101)
        dato(102, 0) = ".mx"
        dato(102, 1) = "whois.nic.mx"
        dato(102, 2) = "Object_Not_Found"
        whoisTable.Add(".mx", 102)
        dato(103, 0) = ".my"
        dato(103, 1) = "whois.domainregistry.my"
        dato(103, 2) = "does not exist"
        whoisTable.Add(".my", 103)
        dato(104, 0) = ".na"
        dato(104, 1) = "whois.na-nic.com.na"
        dato(104, 2) = "Not Registered"
        whoisTable.Add(".na", 104)
        dato(105, 0) = ".name"
        dato(105, 1) = "whois.nic.name"
        dato(105, 2) = "No match"
        whoisTable.Add(".name", 105)
        dato(106, 0) = ".nc"
        dato(106, 1) = "whois.nc"
        dato(106, 2) = "No entries found"
        whoisTable.Add(".nc", 106)
        dato(107, 0) = ".net"
        dato(107, 1) = "whois.verisign-grs.com"
        dato(107, 2) = "No match for"
        whoisTable.Add(".net", 107)
        dato(108, 0) = ".nf"
        dato(108, 1) = "whois.nic.net.nf"
        dato(108, 2) = "Available"
        whoisTable.Add(".nf", 108)
        dato(109, 0) = ".ng"
        dato(109, 1) = "whois.nic.net.ng"
        dato(109, 2) = "Not Registered"
        whoisTable.Add(".ng", 109)
        dato(110, 0) = ".nl"
        dato(110, 1) = "whois.domain-registry.nl"
        dato(110, 2) = "is free"
        whoisTable.Add(".nl", 110)
        dato(111, 0) = ".no"
        dato(111, 1) = "whois.norid.no"
        dato(111, 2) = "No match"
        whoisTable.Add(".no", 111)
        dato(112, 0) = ".nu"
        dato(112, 1) = "whois.nic.nu"
        dato(112, 2) = "NO MATCH for"
        whoisTable.Add(".nu", 112)
        dato(113, 0) = ".nz"
        dato(113, 1) = "whois.srs.net.nz"
        dato(113, 2) = "Available"
        whoisTable.Add(".nz", 113)
        dato(114, 0) = ".om"
        dato(114, 1) = "whois.registry.om"
        dato(114, 2) = "No Data Found"
        whoisTable.Add(".om", 114)
        dato(115, 0) = ".org"
        dato(115, 1) = "whois.pir.org"
        dato(115, 2) = "NOT FOUND"
        whoisTable.Add(".org", 115)
        dato(116, 0) = ".pe"
        dato(116, 1) = "kero.yachay.pe"
        dato(116, 2) = "Not Registered"
        whoisTable.Add(".pe", 116)
        dato(117, 0) = ".pl"
        dato(117, 1) = "whois.dns.pl"
        dato(117, 2) = "No information available"
        whoisTable.Add(".pl", 117)
        dato(118, 0) = ".pm"
        dato(118, 1) = "whois.nic.pm"
        dato(118, 2) = "No entries found"
        whoisTable.Add(".pm", 118)
        dato(119, 0) = ".post"
        dato(119, 1) = "whois.dotpostregistry.net"
        dato(119, 2) = "NOT FOUND"
        whoisTable.Add(".post", 119)
        dato(120, 0) = ".pr"
        dato(120, 1) = "whois.nic.pr"
        dato(120, 2) = "is not registered"
        whoisTable.Add(".pr", 120)
        dato(121, 0) = ".pro"
        dato(121, 1) = "whois.dotproregistry.net"
        dato(121, 2) = "NOT FOUND"
        whoisTable.Add(".pro", 121)
        dato(122, 0) = ".pt"
        dato(122, 1) = "whois.dns.pt"
        dato(122, 2) = "no match"
        whoisTable.Add(".pt", 122)
        dato(123, 0) = ".qa"
        dato(123, 1) = "whois.registry.qa"
        dato(123, 2) = "No Data Found"
        whoisTable.Add(".qa", 123)
        dato(124, 0) = ".re"
        dato(124, 1) = "whois.nic.re"
        dato(124, 2) = "No entries found"
        whoisTable.Add(".re", 124)
        dato(125, 0) = ".ro"
        dato(125, 1) = "whois.rotld.ro"
        dato(125, 2) = "No entries found"
        whoisTable.Add(".ro", 125)
        dato(126, 0) = ".rs"
        dato(126, 1) = "whois.rnids.rs"
        dato(126, 2) = "is not registered"
        whoisTable.Add(".rs", 126)
        dato(127, 0) = ".ru"
        dato(127, 1) = "whois.tcinet.ru"
        dato(127, 2) = "No entries found"
        whoisTable.Add(".ru", 127)
        dato(128, 0) = ".sa"
        dato(128, 1) = "whois.nic.net.sa"
        dato(128, 2) = "No Match for"
        whoisTable.Add(".sa", 128)
        dato(129, 0) = ".sb"
        dato(129, 1) = "whois.nic.net.sb"
        dato(129, 2) = "Available"
        whoisTable.Add(".sb", 129)
        dato(130, 0) = ".sc"
        dato(130, 1) = "whois2.afilias-grs.net"
        dato(130, 2) = "NOT FOUND"
        whoisTable.Add(".sc", 130)
        dato(131, 0) = ".se"
        dato(131, 1) = "whois.iis.se"
        dato(131, 2) = "not found"
        whoisTable.Add(".se", 131)
        dato(132, 0) = ".sg"
        dato(132, 1) = "whois.sgnic.sg"
        dato(132, 2) = "Not Found"
        whoisTable.Add(".sg", 132)
        dato(133, 0) = ".sh"
        dato(133, 1) = "whois.nic.sh"
        dato(133, 2) = "Available"
        whoisTable.Add(".sh", 133)
        dato(134, 0) = ".si"
        dato(134, 1) = "whois.arnes.si"
        dato(134, 2) = "No entries found"
        whoisTable.Add(".si", 134)
        dato(135, 0) = ".sk"
        dato(135, 1) = "whois.sk-nic.sk"
        dato(135, 2) = "Not found"
        whoisTable.Add(".sk", 135)
        dato(136, 0) = ".sm"
        dato(136, 1) = "whois.nic.sm"
        dato(136, 2) = "No entries found"
        whoisTable.Add(".sm", 136)
        dato(137, 0) = ".sn"
        dato(137, 1) = "whois.nic.sn"
        dato(137, 2) = "Not found"
        whoisTable.Add(".sn", 137)
        dato(138, 0) = ".so"
        dato(138, 1) = "whois.nic.so"
        dato(138, 2) = "Not found"
        whoisTable.Add(".so", 138)
        dato(139, 0) = ".st"
        dato(139, 1) = "whois.nic.st"
        dato(139, 2) = "No entries found"
        whoisTable.Add(".st", 139)
        dato(140, 0) = ".su"
        dato(140, 1) = "whois.tcinet.ru"
        dato(140, 2) = "No entries found"
        whoisTable.Add(".su", 140)
        dato(141, 0) = ".sx"
        dato(141, 1) = "whois.sx"
        dato(141, 2) = "free"
        whoisTable.Add(".sx", 141)
        dato(142, 0) = ".tc"
        dato(142, 1) = "whois.adamsnames.tc"
        dato(142, 2) = "not found"
        whoisTable.Add(".tc", 142)
        dato(143, 0) = ".tel"
        dato(143, 1) = "whois.nic.tel"
        dato(143, 2) = "Not found"
        whoisTable.Add(".tel", 143)
        dato(144, 0) = ".tf"
        dato(144, 1) = "whois.nic.tf"
        dato(144, 2) = "No entries found"
        whoisTable.Add(".tf", 144)
        dato(145, 0) = ".th"
        dato(145, 1) = "whois.thnic.co.th"
        dato(145, 2) = "No match for"
        whoisTable.Add(".th", 145)
        dato(146, 0) = ".tk"
        dato(146, 1) = "whois.dot.tk"
        dato(146, 2) = "not known"
        whoisTable.Add(".tk", 146)
        dato(147, 0) = ".tm"
        dato(147, 1) = "whois.nic.tm"
        dato(147, 2) = "Available"
        whoisTable.Add(".tm", 147)
        dato(148, 0) = ".tn"
        dato(148, 1) = "whois.ati.tn"
        dato(148, 2) = "not found"
        whoisTable.Add(".tn", 148)
        dato(149, 0) = ".to"
        dato(149, 1) = "whois.tonic.to"
        dato(149, 2) = "No match for"
        whoisTable.Add(".to", 149)
        dato(150, 0) = ".tr"
        dato(150, 1) = "whois.nic.tr"
        dato(150, 2) = "No match found for"
        whoisTable.Add(".tr", 150)
        dato(151, 0) = ".travel"
        dato(151, 1) = "whois.nic.travel"
        dato(151, 2) = "Not found"
        whoisTable.Add(".travel", 151)
        dato(152, 0) = ".tv"
        dato(152, 1) = "tvwhois.verisign-grs.com"
        dato(152, 2) = "No match for"
        whoisTable.Add(".tv", 152)
        dato(153, 0) = ".tw"
        dato(153, 1) = "whois.twnic.net.tw"
        dato(153, 2) = "No Found"
        whoisTable.Add(".tw", 153)
        dato(154, 0) = ".tz"
        dato(154, 1) = "whois.tznic.or.tz"
        dato(154, 2) = "No entries found"
        whoisTable.Add(".tz", 154)
        dato(155, 0) = ".ua"
        dato(155, 1) = "whois.ua"
        dato(155, 2) = "% No entries found"
        whoisTable.Add(".ua", 155)
        dato(156, 0) = ".ug"
        dato(156, 1) = "whois.co.ug"
        dato(156, 2) = "No entries found"
        whoisTable.Add(".ug", 156)
        dato(157, 0) = ".uk"
        dato(157, 1) = "whois.nic.uk"
        dato(157, 2) = "not been registered"
        whoisTable.Add(".uk", 157)
        dato(158, 0) = ".us"
        dato(158, 1) = "whois.nic.us"
        dato(158, 2) = "Not found:"
        whoisTable.Add(".us", 158)
        dato(159, 0) = ".uy"
        dato(159, 1) = "whois.nic.org.uy"
        dato(159, 2) = "No match for"
        whoisTable.Add(".uy", 159)
        dato(160, 0) = ".uz"
        dato(160, 1) = "whois.cctld.uz"
        dato(160, 2) = "not found"
        whoisTable.Add(".uz", 160)
        dato(161, 0) = ".vc"
        dato(161, 1) = "whois2.afilias-grs.net"
        dato(161, 2) = "NOT FOUND"
        whoisTable.Add(".vc", 161)
        dato(162, 0) = ".ve"
        dato(162, 1) = "whois.nic.ve"
        dato(162, 2) = "Not found"
        whoisTable.Add(".ve", 162)
        dato(163, 0) = ".vg"
        dato(163, 1) = "whois.adamsnames.tc"
        dato(163, 2) = "not found"
        whoisTable.Add(".vg", 163)
        dato(164, 0) = ".wf"
        dato(164, 1) = "whois.nic.wf"
        dato(164, 2) = "No entries found"
        whoisTable.Add(".wf", 164)
        dato(165, 0) = ".ws"
        dato(165, 1) = "whois.website.ws"
        dato(165, 2) = "No match for"
        whoisTable.Add(".ws", 165)
        dato(166, 0) = ".xxx"
        dato(166, 1) = "whois.nic.xxx"
        dato(166, 2) = "NOT FOUND"
        whoisTable.Add(".xxx", 166)
        dato(167, 0) = ".yt"
        dato(167, 1) = "whois.nic.yt"
        dato(167, 2) = "No entries found"
        whoisTable.Add(".yt", 167)
    End Sub

    ''' <summary>
    ''' The button and the Enter key in TextBox1 both run the same procesar.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        procesar()
    End Sub
    ''' <summary>
    ''' Runs on the UI thread from start to finish, including the network calls, so the window does
    ''' not respond until both whois replies have arrived.
    ''' </summary>
    Private Sub procesar()
        Dim query As String = TextBox1.Text
        ' Assigning -1 to a String stores "-1"; IP queries keep this value, which marks that no
        ' free-name text is searched for.
        Dim filtro As String = -1
        ' fullWhoisTxt starts as Nothing; VB's & operator treats Nothing as an empty string, so
        ' the first concatenation needs no initial value.
        Dim whoisQueryTxt, fullWhoisTxt, whoisServer, infoServer, domaintmp As String

        ' Trim is used only for the checks; the text as typed, spaces included, is what is sent
        ' and what the key is taken from. An address never passes isDomain, because its last part
        ' holds digits and isDomain needs letters there, so the IP test wins either way.
        If isIP(query.Trim) = True Then
            ' filtro stays "-1" on this path, so the free-name test below is skipped for address
            ' queries.
            whoisServer = "whois.arin.net" ' base whois server for IP addresses
        Else
            ' The key is only the text after the last dot, with a dot added in front. For
            ' "example.co.uk" this gives ".uk" (row 157), so two-label keys such as ".co.uk"
            ' are never produced here. It is lower-cased, so "EXAMPLE.COM" gives ".com".
            domaintmp = "." & query.Substring(query.LastIndexOf(".") + 1).ToLower()
            ' A domain whose ending is not a key has no server here, and is answered as wrong input.
            If isDomain(query.Trim) = True And whoisTable.ContainsKey(domaintmp) Then
                ' The row number from whoisTable selects the host in column 1 and, on the next
                ' line, the free-name text in column 2 of that same row.
                whoisServer = dato(CInt(whoisTable(domaintmp)), 1)
                filtro = dato(CInt(whoisTable(domaintmp)), 2)
            Else
                ' Message 1 is the wrong-input text. Focusing and selecting the box lets the user
                ' type over the rejected entry at once.
                MsgBox(Idioma(1, IdmAct))
                TextBox1.Focus()
                TextBox1.SelectAll()
                Exit Sub
            End If
        End If
        ' Refresh repaints the box now; without it the waiting line would never be drawn, because
        ' the blocking query below keeps the UI thread from painting.
        TextBox2.Lines = {"Querying whois server(s)...Please wait"}
        TextBox2.Refresh()
        whoisQueryTxt = doWhoisQuery(query, whoisServer)
        ' A line feed is added after the first reply so that a referral label, when one follows,
        ' starts on a line of its own.
        fullWhoisTxt = fullWhoisTxt & whoisQueryTxt & vbLf

        ' Registry replies can name the server that holds the full record; when they do, the same
        ' query is sent there. Only one hop is taken: the second reply is not checked for a
        ' further referral.
        infoServer = GetInfoServer(whoisQueryTxt)
        If infoServer <> "" Then
            whoisQueryTxt = doWhoisQuery(query, infoServer)
            ' The referral host is written in brackets as a heading for the second reply. It is
            ' the text as GetInfoServer returned it, so any spaces or carriage return left after
            ' the host name appear inside the brackets.
            fullWhoisTxt = fullWhoisTxt & "[" & infoServer & "]" & vbLf
            fullWhoisTxt = fullWhoisTxt & whoisQueryTxt
        End If
        ' IndexOf is case-sensitive, so the text in column 2 must match the server's wording and
        ' letter case. Found anywhere, even at the very start, it means a free domain; IP queries
        ' (filtro "-1") never do. In that branch TextBox2 keeps the "Querying" line and the reply
        ' is not shown.
        If filtro <> "-1" And fullWhoisTxt.IndexOf(filtro) >= 0 Then
            ' Message 4 is the question and message 5 the title. On Yes, a web page is opened with
            ' the typed text and the two-letter language code from Idioma(0) in its query string.
            If MsgBox(Idioma(4, IdmAct), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Idioma(5, IdmAct)) = MsgBoxResult.Yes Then Diagnostics.Process.Start("http://www.braratec.example/whois.php?dom=" & TextBox1.Text & "&id=" & Idioma(0, IdmAct))

        Else
            ' Each line feed starts a new line in the box, so the joined replies and the referral
            ' heading are shown line by line.
            TextBox2.Lines = fullWhoisTxt.Split(vbLf)
        End If
    End Sub

    ''' <summary>
    ''' Shared because it uses neither the tables nor the language setting. Returns the text after
    ''' the first "Whois Server:" in the reply, or an empty string when there is none.
    ''' </summary>
    Private Shared Function GetInfoServer(ByVal queryTxt As String) As String
        ' IgnoreCase and the missing anchor let this match inside lines such as "Registrar WHOIS
        ' Server: host". \s+ requires at least one whitespace character after the colon, and (.+)
        ' takes the rest of the line up to, but not including, the line feed.
        Dim whoisRegEx As New Regex("Whois Server:\s+(.+)", RegexOptions.IgnoreCase)
        Dim whoisMatch As Match

        whoisMatch = whoisRegEx.Match(queryTxt)
        If whoisMatch.Value <> "" Then
            ' "Whois Server:" is 13 characters, so Substring(14) also drops the first whitespace
            ' character after the colon. For "Whois Server:   host" plus a CR, the result is "
            ' host" plus the CR; doWhoisQuery's Trim removes both before connecting.
            Return whoisMatch.Value.Substring(14)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Accepts one or more dotted labels, each 1 to 63 characters of letters, digits and hyphens
    ''' that start and end with a letter or digit, followed by a final part of 2 to 6 letters.
    ''' "example.co.uk" passes; "com" fails because no dotted label comes before it, and "a-.com"
    ''' fails because a label ends in a hyphen.
    ''' </summary>
    Private Function isDomain(ByVal domain As String) As Boolean
        Dim domainRegex As New Regex("^([a-zA-Z0-9]([a-zA-Z0-9\-]{0,61}[a-zA-Z0-9])?\.)+[a-zA-Z]{2,6}$")
        Return domainRegex.IsMatch(domain)
    End Function

    Private Function isIP(ByVal ip As String) As Boolean
        Dim ipRegex As New Regex("^(?:(?:25[0-5]|2[0-4]\d|[01]\d\d|\d?\d)(?(\.?\d)\.)){4}$")
        Return ipRegex.IsMatch(ip)
    End Function

    ''' <summary>
    ''' Speaks the plain whois protocol on TCP port 43. It sends one query line ending in CR LF,
    ''' then reads the reply until the server closes the connection (Read returns 0). Text is ASCII
    ''' both ways, so non-ASCII characters in the query or reply become "?". When Connect, Write or
    ''' Read fails, the error's message follows what was read; the connection is closed either way.
    ''' </summary>
    Private Function doWhoisQuery(ByVal domain As String, ByVal server As String) As String
        Dim client As New TcpClient
        Dim netStream As NetworkStream
        Dim readBuffer() As Byte
        Dim asciiEncoder As New ASCIIEncoding
        Dim totalBytes As Int32
        Dim domainQuery() As Byte
        Dim queryTxt As String = ""

        Try
            ' Port 43 is the whois port. Trim removes spaces around configured hosts and the
            ' trailing CR that a referral host picked up from the reply.
            client.Connect(server.Trim(), 43)
            netStream = client.GetStream
            ' The else branch runs when either check fails, so the ElseIf is reached only when
            ' writing is possible and reading is not. The message put in queryTxt then takes the
            ' place of a reply for the caller.
            If netStream.CanWrite And netStream.CanRead Then
                ' Whois servers expect the query as one line ended by CR LF.
                domainQuery = asciiEncoder.GetBytes(domain & vbCrLf)
                netStream.Write(domainQuery, 0, domainQuery.Length)
                ' ReDim gives the upper bound, so the buffer holds ReceiveBufferSize plus one
                ' bytes, while each Read asks for at most ReceiveBufferSize; the extra byte is
                ' never filled.
                ReDim readBuffer(client.ReceiveBufferSize)

                totalBytes = netStream.Read(readBuffer, 0, client.ReceiveBufferSize)
                ' The server signals the end of its answer by closing the connection, which makes
                ' Read return 0. Decoding each chunk on its own is safe here because ASCII uses
                ' one byte per character, so no character is split across two reads.
                Do Until totalBytes = 0
                    queryTxt = queryTxt & asciiEncoder.GetString(readBuffer, 0, totalBytes)
                    totalBytes = netStream.Read(readBuffer, 0, client.ReceiveBufferSize)
                Loop
            Else
                If Not netStream.CanWrite Then
                    queryTxt = Idioma(2, IdmAct)
                ElseIf Not netStream.CanRead Then
                    queryTxt = Idioma(3, IdmAct)
                End If
            End If
        Catch ex As SocketException
            ' The exception message is added after whatever was read before the failure. The
            ' caller treats the result as reply text, so it is displayed and also searched for the
            ' free-name phrase.
            queryTxt = queryTxt & ex.Message
        Catch ex As IOException
            queryTxt = queryTxt & ex.Message
        Finally
            ' Runs on every path, including after a caught exception, so no connection is left
            ' open.
            client.Close()
        End Try
        Return queryTxt
    End Function

    ''' <summary>
    ''' Lenguaje selects the language: 1 Spanish, 2 English, 3 Portuguese. Mensaje selects the text:
    ''' 0 is the two-letter language code, 1 to 5 are query messages and titles, 6 to 12 are texts
    ''' that procesar does not use, and 13 is the update notice. Any number outside these ranges
    ''' gives an empty string.
    ''' </summary>
    Public Function Idioma(ByVal Mensaje As Integer, ByVal Lenguaje As Integer) As String
        Select Case Lenguaje
            Case 1
                'Español
                Select Case Mensaje
                    Case 0
                        Return "es"
                    Case 1
                        Return "Lo siento pero ha colocado un texto distinto a una IP o a un Dominio."
                    Case 2
                        Return "No se pueden escribir datos en el flujo."
                    Case 3
                        Return "No se pueden leer datos del flujo.."
                    Case 4
                        Return "El dominio buscado no existe!" & vbNewLine & "¿Desea registrarlo ahora?"
                    Case 5
                        Return "Resultado"
                    Case 6
                        Return "Cambiar Idioma"
                    Case 7
                        Return "Aceptar"
                    Case 8
                        Return "Seleccione su idioma"
                    Case 9
                        Return "Español"
                    Case 10
                        Return "Ingles"
                    Case 11
                        Return "Portugues"
                    Case 12
                        Return "Cancelar"
                    Case 13
                        ' "<v>" is a placeholder that ValidarActualizacion replaces with the new
                        ' version text before showing the message.
                        Return "Existe una nueva versión de BraraTec Whois (V <v>)" & vbNewLine & "¿Desea ir a descargarla?"
                End Select
            Case 2
                'Ingles
                Select Case Mensaje
                    Case 0
                        Return "en"
                    Case 1
                        Return "It appears you entered something other than a Domain Name or IP Address."
                    Case 2
                        Return "Cannot write data to this stream."
                    Case 3
                        Return "Cannot read data from this stream."
                    Case 4
                        Return "The domain not exist!" & vbNewLine & "Would you like to register now?"
                    Case 5
                        Return "Result"
                    Case 6
                        Return "Change Languaje"
                    Case 7
                        Return "Ok"
                    Case 8
                        Return "Select your languaje"
                    Case 9
                        Return "Spanish"
                    Case 10
                        Return "English"
                    Case 11
                        Return "Portuguese"
                    Case 12
                        Return "Cancel"
                    Case 13
                        Return "Exists a new version of BraraTec Whois (V <v>) " & vbNewLine & " Do you want download it now?"
                    Case Else
                        Return ""
                End Select
            Case 3
                'Portugues
                Select Case Mensaje
                    Case 0
                        Return "pt"
                    Case 1
                        Return "O domínio é inválido!"
                    Case 2
                        Return "No se pueden escribir datos en el flujo."
                    Case 3
                        Return "No se pueden leer datos del flujo.."
                    Case 4
                        Return "O domínio não existe!" & vbNewLine & "¿Gostaria de registrar agora?"
                    Case 5
                        Return "Resultado"
                    Case 6
                        Return "Cambiar Idioma"
                    Case 7
                        Return "Aceptar"
                    Case 8
                        Return "Por favor selecione seu idioma."
                    Case 9
                        Return "Español"
                    Case 10
                        Return "Ingles"
                    Case 11
                        Return "Portugues"
                    Case 12
                        Return "Cancelar"
                    Case 13
                        Return "Uma nova versão do BraraTec Whois (V <v>) " & vbNewLine & " Você quer ir para download?"
                    Case Else
                        Return ""
                End Select
        End Select
        ' Reached when Lenguaje is not 1, 2 or 3, and for a Spanish message number outside 0 to
        ' 13, since that Select has no Case Else.
        Return ""

    End Function

    ''' <summary>
    ''' Returns the language number stored in a settings file, or 2 (English) when the file does not
    ''' exist. The path is the one Directorio returns for the startup folder and "whois.bak".
    ''' </summary>
    Private Function CargarIdioma() As Integer
        Dim Direct As String = Directorio(Application.StartupPath, "whois.bak")
        If File.Exists(Direct) Then
            Dim ArchivoS As New StreamReader(Direct)
            Dim L As String = ArchivoS.ReadToEnd()
            ArchivoS.Close()
            ' Integer.Parse accepts the number with surrounding whitespace, so a trailing newline
            ' in the file is fine. Any other text throws during Load. A parsed number other than 1
            ' to 3 makes every Idioma call return an empty string.
            Return Integer.Parse(L)
        Else
            Return 2
        End If
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' ShowDialog is modal, so this form accepts no input until the dialog is closed.
        Form2.ShowDialog()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Only Enter starts a query; every other key reaches the text box unchanged.
        If e.KeyChar = ControlChars.Cr Then
            procesar()
            ' Marking the key handled keeps the Enter character from being processed any further
            ' by the text box.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on the thread started in Form1_Load, not on the UI thread.
    ''' </summary>
    Private Sub ValidarActualizacion()
        Dim A As New Servidor
        ' A return value of "no" means there is nothing new. Any other string is taken as the new
        ' version number and inserted into message 13.
        Dim NuevaVer As String = A.hayActualizacion("whois", "1.0", "exe")
        If NuevaVer <> "no" Then
            ' On Yes, the product's download page opens in the default browser; on No, nothing
            ' else happens.
            If MsgBox(Idioma(13, IdmAct).Replace("<v>", NuevaVer), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "BraraTec Whois") = MsgBoxResult.Yes Then
                Diagnostics.Process.Start("http://www.braratec.example/producto.php?sof=Whois")
            End If
        End If

    End Sub
End Class
End Namespace
