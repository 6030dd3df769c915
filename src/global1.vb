' Holds the program's shared state and common helpers: the SQL connections and their connection
' strings, the signed-in user and temple, the menu rights table, one shared dbconnect used for
' every lookup, and the numeric codes stored in the database. Keypress helpers filter a Windows
' Forms key event in place. They either swap e.KeyChar for the null character or set e.Handled.
' The combo fillers query through oDb.selectdata, load a Dictionary and bind it through a
' BindingSource, with Key as the value and Value as the shown text. The date helpers read their
' start month from system_dat, while the name and address helpers read temple_id, which must be
' set before they are called.
Imports System.Data.SqlClient
Imports System.Globalization

Module global1
    ''' <summary>
    ''' Module-level and shared by every form. The two connections start unopened, and the
    ''' connection strings start empty.
    ''' </summary>
    Public sqlcon As SqlConnection = New SqlConnection
    Public arathisqlcon As SqlConnection = New SqlConnection
    Public dbconstr As String = ""
    Public arathidbconstr As String = ""
    Public uid As Integer
    Public msg As String = ""
    Public cmt_id As String = ""
    Public cmt As String = ""
    Public usr_name As String = ""
    ''' <summary>
    ''' logedby has no initializer, so it stays Nothing until something assigns it.
    ''' </summary>
    Public logedby As String
    Public temple_id As Integer
    ''' <summary>
    ''' Every lookup in this module goes through this one instance via selectdata.
    ''' </summary>
    Public oDb As dbconnect = New dbconnect
    ''' <summary>
    ''' Rows hold mnu_id values. ActivateMenu enables only controls named from these rows.
    ''' </summary>
    Public menus As New DataTable
    ''' <summary>
    ''' rowcount and paper_size are declared without a type, so they are Object and take whatever is
    ''' assigned.
    ''' </summary>
    Public rowcount = 0
    Public user_type As String = ""
    Public utype As Integer = 0
    Public paper_size = ""
    ''' <summary>
    ''' Several names share a number: Available equals Re_issue, Spoiled equals Cancelled, and
    ''' NotAvailable equals Closed. A stored value therefore can't tell them apart, and ToString on
    ''' such a value shows only one of the names.
    ''' </summary>
    Public Enum Rpt_book_status
        New_issue = 1
        Re_issue = 2
        Issued = 3
        Returnd_book = 4
        Cancelled = 5
        Closed = 9
        ' Book and leaf states written by class_trans: a book re-opened for issue, a book or issue with
        ' no leaf left, and a cancelled leaf.
        Available = 2
        NotAvailable = 9
        Spoiled = 5
    End Enum
    ' t_details.debit: 1 debit, 0 credit.
    Public Enum drcr
        cr = 0
        dr = 1
    End Enum
    ' dm_type of coupon books; nothing else pins their values, so they take two unused d_type numbers.
    Public Enum dm_types
        Dm_general = 10001
        Dm_coupon_regn = 10017
        Dm_coupon_issue = 10018
    End Enum
    ' Entity types the code names apart from Ent_type; the ids are free ones of entity_types.
    Public Enum entities
        Entity_Customer = 4
    End Enum
    Public Enum entity_type
        dm_holder = 11
    End Enum
    ' temple ids (as Enum temple) whose donation receipt fits the paper size donation.PrintReceipt
    ' gives each name: 6 x 4 in. for 8, 9, 10, 13, 16; 7 x 4 for 4, 12, 14; 8 x 4 for 1, 15, 18, 19, 20;
    ' 10 x 4 for the general layout of 2, 3, 17; 10 x 3 for 7. 6 and 11 have no name left.
    Public Enum enm_templeid
        pridefen = 8
        ralnotec = 9
        dradanix = 10
        drasafen = 13
        talnonex = 16
        eltatro = 4
        elvavik = 12
        torvatra = 14
        eltetia = 1
        lanlatix = 15
        renvenix = 18
        quanorel = 19
        telsator = 20
        galnelin = 2
        valmetix = 3
        talnonix = 17
        selmelia = 7
    End Enum
    Public Enum Ent_type
        Employees = 1
        Bank = 2
        Payee = 3
        Comittee = 5
        Devotees = 6
        Supplier = 7
        Receipt_book_holders = 8
    End Enum
    Public Enum temple
        telvenex = 1
        ralravo_subrhamanya = 2
        belneto = 3
        tly_dralefen = 4
        cyleto = 6
        Talleto_sri_bhagavathi = 7
        Valvilio = 8
        Ixnonex = 9
        cyvevio = 10
        misarex = 11
        Gallalor_devaswom = 12
        Drasafen = 13
        Ixsalin = 14
        Belvoro = 15
        IxvetoGanapathiNitturThalassery = 16
        ValritorSreeMahaganapathi = 17
        prirolio = 18
        pellador_belvoro = 19
        Taltador_cherukunnu = 20
    End Enum
    ''' <summary>
    ''' User_Committee_allocation and ReceiptBookRegister_setup both equal 10014, so a row with that
    ''' value matches either one.
    ''' </summary>
    Public Enum d_type
        Entity_Add = 10001
        Entity_Edit = 10002
        Entity_Delete = 10003
        User_Creation = 10004
        User_Committee_allocation = 10014
        Vazhipadu_Creation = 10005
        Package_Creation = 10006
        Menu_allot = 10007
        Password_Change = 10008
        Password_Reset = 10009
        Stock_Items_Entry = 10010
        Hundi_allot = 10011
        HundiTempReceipt = 10012

        Offering_material_Setup = 10013

        ReceiptBookRegister_setup = 10014
        ReceiptBookIssue = 10015
        Subscription_setup = 10016
        Works_register = 10021
        AddMembers = 10022
    End Enum
    Public Enum payment_mode
        cash = 1
        bank = 2
        card = 3
        cheque = 4
        online = 5
        upi = 6
        credit = 7
        goods = 11
    End Enum
    Public Enum vstatus
        enable = 1
        disable = 0
    End Enum
    Public Enum status
        Draft = 10
        Originate = 11

        Edit = 21
        Delete = 91
    End Enum
    ''' <summary>
    ''' StockIssue and ReceiptBookCancellation are both 9, and Subscription's 11 is not shared, so a
    ''' comparison with 9 matches both names.
    ''' </summary>
    Public Enum ttype
        Offerings = 1
        Donation = 2
        Hundika = 3
        OtherIncome = 4
        ExternalHundika = 5
        HundiTempReceipt = 6
        DonationAsset = 7
        Stock_Purchase = 20
        Expenses = 21
        Asset_Purchase = 22
        BankRemit = 51
        BankWithdraw = 52
        BankFDDeposit = 53
        BankRDDeposit = 54
        BankFDWithdraw = 55
        BankRDWithdraw = 56
        OpenigBalance = 1000
        StockIssue = 9
        FundTransferOut = 29
        FundTransferIn = 19
        ReceiptBookCollection = 8
        ReceiptBookCancellation = 9
        ReceiptBookCancelforReissue = 10
        Loan = 57
        LoanRepayment = 58
        Subscription = 11
        BillPayment = 23
        AssetSale = 24
    End Enum
    ''' <summary>
    ''' Digits, dot, backspace and Enter pass untouched. Letters in the 65 to 122 range are blanked
    ''' by replacing the key with ChrW(0), and any other key is marked handled so the box drops it.
    ''' The result is always False, so callers act only on the changed event.
    ''' </summary>
    Public Function validateno(e As KeyPressEventArgs, Optional str As String = "") As Boolean

        Dim Ret As Boolean = False
        Dim KeyAscii As Integer

        KeyAscii = Asc(e.KeyChar)

        Select Case KeyAscii
            Case 48 To 57
                'OK STAY ZIS
                'Accept Numbers occupy Acii 48 to 57 
            Case 46
                'Accept Decimal only one dot
            Case 65 To 122
                ' Codes 91 to 96 (brackets, caret, underscore, backtick) fall in this range too
                ' and are blanked with the letters.
                e.KeyChar = ChrW(0)
            Case 8, 13
                'backspace or like
            Case Else
                'Do not Allow Anything Else.
                e.Handled = True
        End Select

        Return Ret
    End Function
    Public Function changeformcaption(ByVal s1 As String)
        s1 = s1 & ""
        Return s1
    End Function

    ''' <summary>
    ''' Blanks the apostrophe, so typed text never holds a single quote. It lets codes 0 to 122
    ''' through and drops anything above, such as braces and non-ASCII letters.
    ''' </summary>
    Public Function validatestr(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean

        Dim Ret As Boolean = False
        Dim ak As Integer

        ak = Asc(e.KeyChar)
        Select Case ak
            Case 39
                e.KeyChar = ChrW(0)
            Case 0 To 122
                'OK STAY ZIS
            Case Else
                'Do not Allow Anything Else.
                e.Handled = True
        End Select
        Return Ret
    End Function

    ''' <summary>
    ''' str is the box's text before the key lands. Once it holds ten or more characters, every key
    ''' is blanked. A second dot is blanked as well: for "12.5" the loop counts one dot, so a typed
    ''' "." becomes ChrW(0).
    ''' </summary>
    Public Function validateamt(str As String, e As KeyPressEventArgs) As Boolean

        Dim count As Integer = 0
        Dim Char1 As String

        If Len(str) > 9 Then
            e.KeyChar = ChrW(0)
        End If
        For i = 0 To Len(str) - 1
            ' This only fires once two dots are already in str, for example in pasted text.
            If count > 1 Then

                If Asc(e.KeyChar) = 46 Then
                    e.KeyChar = ChrW(0)
                End If
            End If
            Char1 = (str.Chars(i))
            If Char1 = "." Then
                count = count + 1
            End If
        Next i
        If count = 1 And Asc(e.KeyChar) = 46 Then
            e.KeyChar = ChrW(0)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Any key is blanked once the text is longer than four characters, so typing stops at five.
    ''' </summary>
    Public Function validateint(str As String, e As KeyPressEventArgs) As Boolean

        If Len(str) > 4 Then
            e.KeyChar = ChrW(0)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Runs validatestr and then validateno on the same event, so the stricter of their rules
    ''' decides the key. Any key except backspace is then blanked once the text exceeds six
    ''' characters, which caps typed input at seven.
    ''' </summary>
    Public Function numberonly(ByVal txt As System.Windows.Forms.TextBox, ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean

        Dim x = validatestr(e)
        Dim y = validateno(e)

        'If Ascii value is not backspace restrict text to 6.

        If Asc(e.KeyChar) <> 8 Then
            If Len(txt.Text) > 6 Then
                e.KeyChar = ChrW(0)
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' sender is late-bound, so any object with a Controls collection works, and the control is
    ''' added to it before being returned. The label uses a fixed 10-point font by that name. If the
    ''' font is not installed, the system substitutes another.
    ''' </summary>
    Public Function createlbl(sender As Object, x As Integer, y As Integer, w As Integer, h As Integer, nam As String, n As String) As Label
        Dim lb As New Label
        lb.Name = nam
        lb.Font = New Font("AnjaliOldLipi", 10, FontStyle.Regular, GraphicsUnit.Point)

        lb.Text = n
        lb.Size = New Point(w, h)
        lb.Location = New Point(x, y)
        sender.Controls.Add(lb)

        Return lb
    End Function
    Public Function createtxtbox(sender As Object, x As Integer, y As Integer, w As Integer, h As Integer, name As String) As TextBox
        Dim txbx As New TextBox
        txbx.Name = name
        txbx.Size = New Point(w, h)
        txbx.Location = New Point(x, y)
        sender.Controls.Add(txbx)

        Return txbx
    End Function
    Public Function createcombobox(sender As Object, x As Integer, y As Integer, w As Integer, h As Integer, nam As String) As ComboBox
        Dim cmbx As New ComboBox
        cmbx.Name = nam
        cmbx.Size = New Point(w, h)
        cmbx.Location = New Point(x, y)
        sender.Controls.Add(cmbx)

        Return cmbx
    End Function
    ''' <summary>
    ''' ParseExact throws a FormatException when strdt doesn't match currFormat exactly. For
    ''' example, a "dd/MM/yyyy" string comes back in "yyyy-MM-dd" form.
    ''' </summary>
    Public Function ConvertStringDateToYmd(strdt As String, currFormat As String) As String
        Dim convStr As String
        convStr = DateTime.ParseExact(strdt, currFormat, CultureInfo.InvariantCulture).ToString("yyyy-MM-dd")

        Return convStr
    End Function

    Public Function ConvertStringDateTomdY(strdt As String, currFormat As String) As String
        Dim convStr As String
        convStr = DateTime.ParseExact(strdt, currFormat, CultureInfo.InvariantCulture).ToString("MM-dd-yyyy")

        Return convStr
    End Function
    ''' <summary>
    ''' Searches the whole control tree, nested containers included, for "mnu_" plus each mnu_id and
    ''' enables the first match. It never disables anything, so the controls need to start disabled
    ''' for the rights to matter.
    ''' </summary>
    Public Sub ActivateMenu(frm As Windows.Forms.Form)

        For i = 0 To menus.Rows.Count - 1
            Dim mc = "mnu_" & menus(i)("mnu_id")
            Dim tl As Control() = frm.Controls.Find(mc, True)
            If (tl.Length > 0) Then
                tl(0).Enabled = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Converts one group of three digits per call, from the left, and appends the group's scale
    ''' word to wAmount before recursing on the rest. Trace for "1234.5": the length 4 gives two
    ''' groups, q is 1 and ml is 1000, which yields "One Thousand". The call on "234.5" adds "Two
    ''' Hundred Thirty-Four". The call on "0.5" then recurses on "50", adding "Fifty". The result is
    ''' "One Thousand Two Hundred Thirty-Four  Fifty", with two spaces before the fraction.
    ''' </summary>
    Public Function AmountInWords(ByVal nAmount As String, _
         Optional ByVal wAmount As String = Nothing, _
         Optional ByVal nSet As Object = Nothing) As String
        'Arguments:
        'nAmount - the Numeric Amount to be converted into Words
        'wAmount - the words built up so far by the recursive calls
        'nSet    - the group of three digits being converted, worked out again from the length of the number

        If IsNumeric(nAmount) = False Then
            ' The caller gets this message as the result text, not an exception.
            AmountInWords = "Please enter numeric values only."
            Exit Function
        End If

        'Get the decimal part of the numerical amount
        Dim DecimalPortion As String = String.Empty
        ' The fraction keeps its dot. Replace then removes that text from nAmount, leaving only
        ' the whole part.
        If InStr(nAmount, ".") <> 0 Then
            DecimalPortion = nAmount.Substring(nAmount.IndexOf("."))
        End If

        'The wAmount is limited to a maximum of 999,999,999,999,999,999. 
        'Therefore, the limit of the nAmount value (the number to convert) must not exceed this amount. 
        nAmount = Replace(nAmount, DecimalPortion, String.Empty)

        Try
            ' More than 19 digits overflows CLng, and the Catch below then shows a message box and
            ' returns the error marker.
            Dim nNumber As Long = CLng(nAmount)
            If nNumber > 0 Then
                ' nSet is the number of three-digit groups, rounded up. For example, 7 digits give
                ' 7/3 = 2.33, which is above CLng's 2, so nSet is 3.
                nSet = IIf((nNumber.ToString.Trim.Length / 3) > CLng(nNumber.ToString.Trim.Length / 3),
                           CLng(nNumber.ToString.Trim.Length / 3) + 1,
                           CLng(nNumber.ToString.Trim.Length / 3))
                ' q is the leading group, made of the digits left after removing (nSet - 1) full
                ' groups. ml is that group's place value, so q * ml is subtracted before
                ' recursing.
                Dim q As Long = CLng(Left(nNumber.ToString.Trim,
                                        nNumber.ToString.Trim.Length - ((nSet - 1) * 3)))
                Dim ml As Long = 10 ^ ((nSet - 1) * 3)
                'Convert the first numeric letter to its corresponding Word
                Dim units As String() = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine"}
                Dim teens As String() = {"", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
                Dim tens As String() = {"", "Ten", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
                Dim thos As String() = {"", "", "Thousand", "Million", "Billion", "Trillion", "Quadrillion", "Quintillion"}
                Dim num As Int64
                num = q
                Dim H As Integer = CInt(num \ 100)
                num = num Mod 100
                Dim d As Integer = CInt(num \ 10)
                num = num Mod 10
                Dim e As Integer = CInt(num \ 1)
                If H > 0 Then
                    wAmount = wAmount & units(H) & " Hundred "
                End If
                If d > 0 Then
                    ' 11 to 19 come from teens. With e = 0 a 1 in the tens place reads "Ten".
                    ' Other tens join their unit with a hyphen, as in "Thirty-Four".
                    If d = 1 And e > 0 Then
                        wAmount = wAmount & teens(e) & " "
                    Else
                        wAmount = wAmount & tens(d) & IIf(e > 0, "-", " ")
                        If e > 0 Then wAmount = wAmount & units(e) & " "
                    End If
                Else
                    If e > 0 Then wAmount = wAmount & units(e) & " "
                End If
                ' thos(1) is empty, so the last group has no scale word. Zero groups vanish
                ' because the remainder is shorter: 1000005 gives "One Million Five".
                wAmount = wAmount & thos(nSet) & " "

                'Continue with the next letters from left to right
                'Therefore, use recursion to repeatedly call the method until all the letters are converted to their corresponding Words
                wAmount = AmountInWords(CStr(CLng(nAmount) - q * ml).Trim & DecimalPortion, wAmount, _
                                        nSet - 1)
            Else 'If the number to convert only has decimal values e.g. 0.2334 or is less than 1
                ' A whole part of zero means only the fraction remains. The fraction is moved into
                ' nAmount, then rounded to two places and read as a whole number of hundredths.
                If Val(nAmount) = 0 Then
                    nAmount = nAmount & DecimalPortion
                    DecimalPortion = String.Empty
                End If

                ' A zero or negative amount with no positive fraction skips this step. wAmount
                ' then stays Nothing and the function returns an empty string.
                If Math.Round(CDbl(Val(nAmount)), 2) * 100 > 0 Then
                    wAmount = Trim(AmountInWords( _
                                CStr(Math.Round(CDbl(Val(nAmount)), 2) * 100), _
                                Trim(wAmount) & "  ", 1)) & ""
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error Encountered: " & ex.Message, "Convert Numbers To Words", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return "!#ERROR_ENCOUNTERED"
        End Try

        If IsNothing(wAmount) Then
            wAmount = String.Empty
        Else
            ' Both branches give the trimmed text, so the result never has outer spaces.
            wAmount = IIf(InStr(wAmount.Trim.ToLower, "") <> 0, wAmount.Trim, wAmount.Trim & "")
        End If

        Return wAmount

    End Function
    ''' <summary>
    ''' The "Select......." entry is added only when there are two or more units. A single unit is
    ''' then the only entry and is shown at once. Keys are strings, so the selected value is a
    ''' string such as "0".
    ''' </summary>
    Public Sub ShowMeasuringUnit(cmb As ComboBox)
        Dim sql As String = "select * from measuring_unit where is_live=1"
        Dim tp As DataTable = oDb.selectdata(sql)
        Dim dictconf As New Dictionary(Of [String], [String])
        If tp.Rows.Count > 1 Then
            dictconf.Add(0, "Select.......")
        End If
        For i As Integer = 0 To tp.Rows.Count - 1

            dictconf.Add(tp(i)("unit_id"), tp(i)("unit"))

        Next

        ' The combo binds to the dictionary, not to tp, so clearing the table afterwards leaves
        ' the list intact.
        cmb.DataSource = New BindingSource(dictconf, Nothing)
        cmb.DisplayMember = "Value"
        cmb.ValueMember = "Key"

        tp.Clear()
    End Sub
    ''' <summary>
    ''' Upper-cases the first character and any character after a space or a dot, and lower-cases
    ''' the rest: "ab.CD ef" becomes "Ab.Cd Ef".
    ''' </summary>
    Public Function FormatString(str As String) As String
        Dim l As Integer = Len(str)
        Dim newstring As String
        Dim s1 As String = ""
        Dim s2 As String = ""

        newstring = ""

        For i = 1 To l
            If i = 1 Then
                s2 = Mid(Trim(str), i, 1).ToUpper
            Else
                s1 = Mid(str, i - 1, 1)
                If s1 = " " Then
                    s2 = Mid(str, i, 1).ToUpper
                Else
                    If s1 = "." Then
                        s2 = Mid(str, i, 1).ToUpper
                    Else
                        s2 = Mid(str, i, 1).ToLower
                    End If
                End If
            End If
            newstring = newstring & s2
        Next

        Return newstring
    End Function

    ''' <summary>
    ''' Looks up dt in the newcal_new calendar table and maps day_id 1 to 7 onto Sunday through
    ''' Saturday. Any other id gives "Error". A date with no row throws when t(0) is read.
    ''' </summary>
    Public Function GetDay(dt As String) As String
        ' Doubling any single quote keeps dt inside the SQL string literal.
        Dim sql As String = "select day_id from newcal_new where e_date='" & Replace(dt, "'", "''") & "'"
        Dim t As DataTable = oDb.selectdata(sql)
        Dim dayname As String = ""
        Select Case t(0)("day_id")
            Case 1
                dayname = "Sunday"
            Case 2
                dayname = "Monday"
            Case 3
                dayname = "Tuesday"
            Case 4
                dayname = "Wedenesday"
            Case 5
                dayname = "Thursday"
            Case 6
                dayname = "Friday"
            Case 7
                dayname = "Saturday"
            Case Else
                dayname = "Error"
        End Select
        Return dayname
    End Function
    Public Sub MalayalamMonths(cmb As ComboBox)
        Dim sql As String = "select * from mal_month"
        Dim t As DataTable = oDb.selectdata(sql)
        ' The DataSource has to be released first. Items can't be cleared while the combo is
        ' bound.
        cmb.DataSource = Nothing
        cmb.Items.Clear()

        Dim dictconf As New Dictionary(Of [String], [String])

        ' The blank first entry has key "0", so an unchosen month reads as "0".
        dictconf.Add(0, "")


        For i As Integer = 0 To t.Rows.Count - 1
            dictconf.Add(t(i)("id"), t(i)("month"))

        Next
        cmb.DataSource = New BindingSource(dictconf, Nothing)
        cmb.DisplayMember = "Value"
        cmb.ValueMember = "Key"

    End Sub
    ''' <summary>
    ''' Fills the combo with every distinct state name as plain items and puts one name in its edit
    ''' box. That name is the state of dist_id when dist_id is positive, and the fixed default
    ''' otherwise. A dist_id with no row throws on sd(0).
    ''' </summary>
    Public Sub ComboStates(combo As ComboBox, Optional dist_id As Integer = 0)
        combo.Items.Clear()
        combo.Text = ""
        Dim s As String = "Kerala"
        If dist_id > 0 Then
            Dim sql As String = "select state_name from states where dist_id=" & dist_id
            Dim sd As DataTable = oDb.selectdata(sql)
            s = sd(0)("state_name")
        End If
        Dim str As String = "select distinct state_name from states order by state_name"
        Dim t As DataTable = oDb.selectdata(str)

        For i As Integer = 0 To t.Rows.Count - 1

            combo.Items.Add(t(i)("state_name"))
        Next
        combo.SelectedText = s

    End Sub
    ''' <summary>
    ''' A dist_id of 0 falls back to 308. st is replaced by the state found for dist_id, so the list
    ''' always holds the districts of that district's state, after a "Select" entry with key 0.
    ''' </summary>
    Public Sub ComboDist(combo As ComboBox, st As String, Optional dist_id As Integer = 308)
        Dim str As String = ""
        If dist_id = 0 Then
            dist_id = 308
        End If
        Dim ss As String = "select dist_id,dist_name,state_name from states where dist_id='" & dist_id & "'"
        Dim t1 As DataTable = oDb.selectdata(ss)
        st = t1(0)("state_name")


        str = "select dist_id,dist_name from states where state_name='" & Replace(st, "'", "''") & "'"
        Dim t As DataTable = oDb.selectdata(str)
        combo.DataSource = Nothing
        ' Integer keys let SelectedValue match the Integer dist_id. A duplicate dist_id in states
        ' would make Add throw.
        Dim dictconf As New Dictionary(Of Integer, [String])

        dictconf.Add(0, "Select")


        For i As Integer = 0 To t.Rows.Count - 1

            dictconf.Add(CInt(t(i)("dist_id")), t(i)("dist_name"))
        Next
        combo.DataSource = New BindingSource(dictconf, Nothing)
        combo.DisplayMember = "Value"
        combo.ValueMember = "Key"


        combo.SelectedValue = dist_id
    End Sub
    ''' <summary>
    ''' The "Unit" placeholder has key 0 and is selected, so a form can treat 0 as "no unit chosen".
    ''' </summary>
    Public Sub ComboUnits(cmb As ComboBox)
        Dim sql As String = "select * from measuring_unit where is_live=1"
        Dim tun As DataTable = oDb.selectdata(sql)
        Dim dictconf As New Dictionary(Of Integer, [String])
        cmb.DataSource = Nothing
        cmb.Items.Clear()

        dictconf.Add(0, "Unit")

        For j As Integer = 0 To tun.Rows.Count - 1
            dictconf.Add(tun(j)("unit_id"), tun(j)("unit"))
        Next

        cmb.DataSource = New BindingSource(dictconf, Nothing)
        cmb.DisplayMember = "Value"
        cmb.ValueMember = "Key"
        cmb.SelectedValue = 0

    End Sub
    ''' <summary>
    ''' acc_start_month is read as a date and only its month is used. With start month 4 and
    ''' currdate in month 2, 2 &lt; 4, so the year opens on the 1st of month 4 of the previous year.
    ''' </summary>
    Public Function GetAccountingYearOpening(currdate As Date) As Date
        Dim currmonth As Integer = Format(currdate, "MM")
        Dim curryear As Integer = Format(currdate, "yyyy")
        Dim sqlacs = "select acc_start_month from system_dat"
        Dim ds0 = oDb.selectdata(sqlacs)
        ' The year opens on the first of system_dat's start month, in currdate's year from that
        ' month on and in the year before it until then.
        Dim startmonth As Integer = Format(ds0(0)("acc_start_month"), "MM")
        Return DateSerial(If(currmonth >= startmonth, curryear, curryear - 1), startmonth, 1)

    End Function
    ''' <summary>
    ''' Returns the stored value as it is, whatever day or year it holds. A DBNull there fails the
    ''' conversion to Date.
    ''' </summary>
    Public Function GetAccountStartDate() As Date
        Dim sqlacs = "select acc_start_month from system_dat"
        Dim ds0 = oDb.selectdata(sqlacs)

        Return ds0(0)("acc_start_month")
    End Function
    Public Function GetAccountingYearEnd(currdate As Date) As Date

        Dim aystrtdate As Date = GetAccountingYearOpening(currdate)

        ' One year on, less a day: a start on 1 April ends on 31 March of the next year.
        Dim yrend As Date = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 1, aystrtdate))
        Return yrend
    End Function
    ''' <summary>
    ''' One entry per accounting year, from the year holding acc_start_month to the year holding the
    ''' latest t_date. The key is the opening as "yyyy-MM-dd", and the text is that year plus the
    ''' next year's last two digits.
    ''' </summary>
    Public Sub FinYearCombo(cmb As ComboBox)
        Dim sql As String = "select min(t_date) as min_date ,max(t_date) as max_date from t_master"
        Dim t As DataTable = oDb.selectdata(sql)
        Dim sql0 As String = "select acc_start_month as min_date from system_dat"
        Dim ds = oDb.selectdata(sql0)
        Dim min_date As Date = GetAccountingYearOpening(ds(0)("min_date"))
        ' With no transaction yet, the list holds the start year alone.
        Dim max_date As Date = GetAccountingYearOpening(If(IsDBNull(t(0)("max_date")), ds(0)("min_date"), t(0)("max_date")))
        ' Both ends are openings on the same month and day, so the year difference counts whole
        ' years, and the loop adds dys + 1 entries.
        Dim dys As Long = DateDiff(DateInterval.Year, min_date, max_date)

        Dim dictconf As New Dictionary(Of [String], [String])
        For j As Long = 0 To dys
            Dim combotxt As String = ""
            combotxt = Format(min_date, "yyyy") & " - " & Format(DateAdd(DateInterval.Year, 1, min_date), "yy")
            dictconf.Add(Format(min_date, "yyyy-MM-dd"), combotxt)
            min_date = DateAdd(DateInterval.Year, 1, min_date)
        Next

        cmb.DataSource = New BindingSource(dictconf, Nothing)
        cmb.DisplayMember = "Value"
        cmb.ValueMember = "Key"
    End Sub
    ''' <summary>
    ''' The English name for the global temple_id. An id not listed gives an empty string.
    ''' </summary>
    Public Function TempleNameEnglish() As String
        Dim s As String = ""
        If temple_id = 1 Then
            s = "Example Shrine One, Sampletown - "
        ElseIf temple_id = 2 Then
            ' Only id 2 appends cmt, so cmt must be set before this call.
            s = "Example Shrine Two, Sampletown - " & cmt
        ElseIf temple_id = 7 Then
            s = "Example Shrine Seven, Sampletown - "
        ElseIf temple_id = 3 Then
            s = "Example Shrine Three, Sample Village Post, Registration 00/0000"
        ElseIf temple_id = 4 Then
            s = "Example Shrine Four, Othertown"
        ElseIf temple_id = 8 Then
            s = "Example Shrine Eight, Coastville"
        ElseIf temple_id = 9 Then
            s = "Example Service Society (Registered)"
        ElseIf temple_id = 10 Then
            s = "Example Shrine Ten (Registered)"
        ElseIf temple_id = 11 Then
            s = "Example Shrine Eleven"
        ElseIf temple_id = 12 Then
            s = "Example Shrine Twelve, Othertown"
        ElseIf temple_id = 13 Then
            s = "Example Shrine Thirteen, Sampletown"
        ElseIf temple_id = 14 Then
            s = "Example Shrine Fourteen"
        ElseIf temple_id = 15 Then
            s = "Example Shrine Fifteen"
        ElseIf temple_id = 16 Then
            s = "Example Shrine Sixteen"
        ElseIf temple_id = 17 Then
            s = "Example Shrine Seventeen"
        ElseIf temple_id = 18 Then
            s = "Example Shrine Eighteen"
        ElseIf temple_id = 19 Then
            s = "Example Shrine Nineteen"
        ElseIf temple_id = 20 Then
            s = "Example Shrine Twenty"
        Else
            s = ""

        End If
        Return s
    End Function
    ''' <summary>
    ''' With no fin_year_start stored, the year starts on the 1st of January of currdate's year.
    ''' Otherwise only the stored month counts, and the rule is the same as
    ''' GetAccountingYearOpening's. The strings built here become a Date through Visual Basic's
    ''' implicit conversion, which reads them by the current culture.
    ''' </summary>
    Public Function GetFinancialYearStart(currdate As Date) As Date
        Dim curr_month As Integer = Format(currdate, "MM")
        Dim curr_year As Integer = Format(currdate, "yyyy")
        Dim fys As Date
        Dim sql As String = "select fin_year_start from system_dat"
        Dim t As DataTable = oDb.selectdata(sql)

        If IsDBNull(t(0)("fin_year_start")) Then
            fys = curr_year & "-" & "01-01"
        Else
            fys = t(0)("fin_year_start")

            Dim start_month As Integer = Format(fys, "MM")


            If curr_month >= start_month Then
                ' The month is not zero-padded, so the text looks like "year-4-01".
                fys = curr_year & "-" & start_month & "-01"
            Else
                fys = curr_year - 1 & "-" & start_month & "-01"
            End If

        End If

        Return fys
    End Function
    ''' <summary>
    ''' The local-language name for the global temple_id. Unlisted ids give an empty string.
    ''' </summary>
    Public Function TempleNameMalayalam() As String

        Dim s As String = ""
        If temple_id = 1 Then
            s = "Example Shrine One, Sampletown"
        ElseIf temple_id = 2 Then
            s = "Example Shrine Two - Sampletown "
        ElseIf temple_id = 7 Then
            s = "Example Shrine Seven - "
        ElseIf temple_id = 3 Then
            s = "Example Shrine Three, Sample Village Post, Registration 00/0000"
        ElseIf temple_id = 4 Then
            s = "Example Shrine Four, Othertown"
        ElseIf temple_id = 8 Then
            s = "Example Shrine Eight"
        ElseIf temple_id = 9 Then
            s = "Example Service Society (Registered), Othertown"
        ElseIf temple_id = 10 Then
            s = "Example Shrine Ten - Riverside"
        ElseIf temple_id = 11 Then
            s = "Example Shrine Eleven, Hillside, Sampletown"
        ElseIf temple_id = 12 Then
            s = "Example Shrine Twelve, Othertown"
        ElseIf temple_id = 13 Then
            s = "Example Shrine Thirteen, Sampletown"
        ElseIf temple_id = 14 Then
            s = "Example Shrine Fourteen"
        ElseIf temple_id = 15 Then
            s = "Example Shrine Fifteen, Sampletown"
        ElseIf temple_id = 16 Then
            s = "Example Shrine Sixteen"
        ElseIf temple_id = 17 Then
            s = "Example Shrine Seventeen"
        ElseIf temple_id = 18 Then
            s = "Example Shrine Eighteen, Sampletown"
        ElseIf temple_id = 19 Then
            s = "Example Shrine Nineteen"
        ElseIf temple_id = 20 Then
            s = "Example Shrine Twenty, Northtown"
        Else
            s = ""

        End If
        Return s
    End Function
    ''' <summary>
    ''' Only temple ids 2 and 8 have an address line. Every other id gives an empty string.
    ''' </summary>
    Public Function Address() As String
        Dim s As String = ""
        If temple_id = 2 Then
            s = "www.temple.example- Ph:0000000000,0000000001  Pin:000 000"
        ElseIf temple_id = 8 Then
            s = "Coastville"
        End If
        Return s
    End Function
    Public Function RemoveDoubleSpace(txt As String) As String
        Dim l As Integer = Len(txt)
        Dim c As Integer = 0
        Dim ns As String = ""
        Dim s As String = ""
        For i = 1 To l
            s = Mid(txt, i, 1)

            ' A run of spaces is cut to its first space: "ab  12c" becomes "ab 12c".
            If s = " " Then
                c += 1
            Else
                c = 0
            End If
            ' c counts consecutive spaces and resets on any other character, so only the first
            ' space of a run is kept. Tabs and other whitespace pass through unchanged.
            If c < 2 Then
                ns = ns & s
            End If

        Next
        Return ns

    End Function
End Module
