''' <summary>
''' Shared helpers for a Windows Forms accounting screen set: they query tables through oDb, bind
''' lookup data to ComboBoxes, and maintain the coa account list. The ComboBox fillers turn
''' DataTable rows into key/value dictionaries wrapped in a BindingSource, showing "Value" and
''' storing "Key". SaveAcc, updateAcc and deleteAcc each run their change inside an oDb transaction.
''' They report the outcome as a status string that is both returned and written to the shared msg
''' variable. The remaining members work out financial-year opening days, convert text to title case
''' and spell integers out in words.
''' </summary>
Public Class class_general

#Region "Encode Password by MD5"
    ''' <summary>
    ''' Hashes the UTF-8 bytes of the input with MD5 and turns the 16-byte digest back into a string
    ''' with UTF-8 decoding rather than hex.
    ''' </summary>
    Function MdKey(ByVal strChange As String) As String
        Dim byteSource As Byte() = Text.Encoding.UTF8.GetBytes(strChange)
        Dim md5 As Security.Cryptography.MD5 = New Security.Cryptography.MD5CryptoServiceProvider()
        Dim byteTarget As Byte() = md5.ComputeHash(byteSource)
        Return System.Text.Encoding.UTF8.GetString(byteTarget)
    End Function
#End Region

    ''' <summary>
    ''' Builds a Long-keyed list with a "Select....." entry at key 0, then one entry per row: column
    ''' s2 is the key and column s1 the display text. Dictionary.Add throws on a repeated key, so a
    ''' row whose key is 0 or repeats another row's key stops the fill. The id selects an item
    ''' afterwards, and the default 0 selects the placeholder.
    ''' </summary>
    Sub fillcombobx(ByVal comb As ComboBox, ByVal out As DataTable, ByVal s1 As String, ByVal s2 As String, Optional ByVal id As Integer = 0)
        Dim item As New Dictionary(Of Long, String)
        ' The old DataSource is cleared first so the new BindingSource replaces it rather than
        ' mixing with it.
        comb.DataSource = Nothing
        item.Add(0, "Select.....")
        For i As Integer = 0 To out.Rows.Count - 1
            item.Add(out(i).Item(s2), out(i).Item(s1))
        Next
        comb.DataSource = New BindingSource(item, Nothing)
        comb.DisplayMember = "Value"
        comb.ValueMember = "Key"
        comb.SelectedValue = id
    End Sub

    ''' <summary>
    ''' Closes the four forms in this fixed order.
    ''' </summary>
    Sub closeForm()
        Admin.Close()
        Entity.Close()
        user.Close()
        VazhipaduRpt.Close()
    End Sub

    Function GetTempleDat() As DataTable
        Dim strTRY As String
        strTRY = "select * from system_dat"
        Return oDb.selectdata(strTRY)
    End Function

    ''' <summary>
    ''' Lists the accounts returned by GetDonationTypes, keyed by acc_code and showing acc_name.
    ''' </summary>
    Sub FillDonationTypes(ByVal cmb As ComboBox)
        Dim item As New Dictionary(Of String, String)
        cmb.DataSource = Nothing
        Dim dat As DataTable = GetDonationTypes()
        ' The "Select Type" placeholder is added only when there are two or more types, so a
        ' single type is shown as the only choice.
        If (dat.Rows.Count > 1) Then
            item.Add(0, "Select Type")
        End If
        For i As Integer = 0 To dat.Rows.Count - 1
            item.Add(dat(i)("acc_code"), dat(i)("acc_name"))
        Next
        cmb.DataSource = New BindingSource(item, Nothing)
        cmb.DisplayMember = "Value"
        cmb.ValueMember = "Key"
    End Sub

    Function GetDonationTypes() As DataTable
        Dim strTRY As String
        ' Matches accounts whose code begins with 512, for example 512003.
        strTRY = "select * from coa where  substring(acc_code,1,3)='512'"
        Return oDb.selectdata(strTRY)
    End Function

    ''' <summary>
    ''' Generic filler: the key column is stored and the value column is shown, with a
    ''' "Select......." entry under key "0". An empty table leaves the combo unbound, because
    ''' DataSource and both member names have just been reset.
    ''' </summary>
    Sub fillCombo(ByVal cmb As ComboBox, ByVal rs As DataTable, ByVal value As String, ByVal key As String, Optional selected_value As Long = 0)
        cmb.DataSource = Nothing
        cmb.DisplayMember = ""
        cmb.ValueMember = ""
        If rs.Rows.Count Then
            Dim v As New Dictionary(Of String, String)
            Dim d As New class_entity

            v.Add("0", "Select.......")
            For i As Integer = 0 To rs.Rows.Count() - 1
                v.Add(rs(i)(key), rs(i)(value))
            Next

            cmb.DataSource = New BindingSource(v, Nothing)

            cmb.DisplayMember = "Value"
            cmb.ValueMember = "Key"
            ' The selected value is converted with CStr because the dictionary keys are strings;
            ' the default 0 picks the placeholder.
            cmb.SelectedValue = CStr(selected_value)
            ' Clears the caller's DataTable after binding, so the caller cannot reuse its rows
            ' once this returns.
            rs.Clear()
        End If
    End Sub

    Function GetMainAccCodes(ByVal maincode As String) As DataTable
        Dim strTRY As String
        ' maincode is placed inside the IN list as given, so the caller must pass an SQL-ready
        ' list such as '51','52'.
        strTRY = "Select distinct main_code,main_name from coa where parent_code in (" & maincode & ")"
        Return oDb.selectdata(strTRY)
    End Function

    Function GetAccCodes(ByVal maincode As String) As DataTable
        Dim strTRY As String

        ' Single quotes are doubled so the value stays one SQL string literal; the match is on the
        ' first three characters of acc_code.
        strTRY = "select * from coa where  substring(acc_code,1,3) ='" & Replace(maincode, "'", "''") & "'"

        Return oDb.selectdata(strTRY)
    End Function

    Function GetDenominations() As DataTable
        Dim strTRY As String
        ' Only denominations with is_live=1 are returned, highest id first.
        strTRY = "select * from denominations where is_live=1 order by id desc"
        Return oDb.selectdata(strTRY)
    End Function

    ''' <summary>
    ''' Fills the combo with one entry per financial year, from the fixed starting opening day up to
    ''' the current one. Each key is that year's opening day in yyyy-MM-dd form.
    ''' </summary>
    Sub OBDatepicker(ByVal cmb As ComboBox)
        cmb.Name = "cmb_obdate"
        Dim date_min As DateTime

        Dim strTRY As String
        strTRY = "select min(t_date) as t_date from t_master"
        Dim dt As DataTable = oDb.selectdata(strTRY)
        Dim mindate = "2021-04-01"
        date_min = GetOpeningDay(mindate)

        Dim maxo_date As DateTime = GetOpeningDay(Now)
        ' DateDiff counts the year boundaries between the two opening days. The loop runs from 0
        ' to n inclusive, so it yields n+1 entries, and the current year is included.
        Dim n = DateDiff(DateInterval.Year, date_min, maxo_date)

        Dim v As New Dictionary(Of String, String)
        For i = 0 To n
            v.Add(Format(date_min, "yyyy-MM-dd"), date_min)
            date_min = DateAdd(DateInterval.Year, 1, date_min)
        Next
        cmb.DataSource = New BindingSource(v, Nothing)

        cmb.DisplayMember = "Value"
        cmb.ValueMember = "Key"
        cmb.Show()
    End Sub

    ''' <summary>
    ''' Returns day 1 of month 4 of the financial year containing currdate. Months 4 to 12 give that
    ''' year, and months 1 to 3 give the previous year; for example, month 2 of year Y gives day 1
    ''' of month 4 of Y-1. The date is built as the text "01/04/" plus the year, and CDate parses it
    ''' under the current culture.
    ''' </summary>
    Public Function GetOpeningDay(ByVal currdate As Date) As DateTime
        Dim m As Integer = Format(currdate, "MM")
        Dim y As Integer = Format(currdate, "yyyy")
        If m > 3 Then
            Return CDate("01/04/" & y & "")
        Else
            Return CDate("01/04/" & CInt(y) - 1 & "")
        End If
    End Function

    ''' <summary>
    ''' Title-cases text. The first character and any character that follows a space or a period
    ''' become upper case, and every other character becomes lower case. For example, "JOHN smith.k"
    ''' becomes "John Smith.K".
    ''' </summary>
    Function FormatString(ByVal str As String) As String
        Dim l = Len(str)
        Dim s = "", temp = ""
        For i As Integer = 1 To l

            If i = 1 Then
                temp = Mid(Trim(str), i, 1).ToUpper
            Else
                If Mid(str, i - 1, 1) = " " Then
                    temp = Mid(str, i, 1).ToUpper
                ElseIf Mid(str, i - 1, 1) = "." Then
                    temp = Mid(str, i, 1).ToUpper
                Else
                    temp = Mid(str, i, 1).ToLower
                End If
            End If

            s += temp
        Next
        Return s
    End Function


    Function GetMainHeads(Optional ByVal condition As Object = "") As DataTable
        ' condition is appended verbatim after the table name, so it must be a complete clause
        ' such as a WHERE; with the default empty value all main heads are returned.
        Dim query = "Select distinct main_code,main_name from coa_main " & condition
        Return oDb.selectdata(query)
    End Function


    Function GetAcc_Codes(ByVal maincode As String) As DataTable
        Dim strTRY As String

        strTRY = "select * from coa where main_code='" & Replace(maincode, "'", "''") & "'"

        Return oDb.selectdata(strTRY)
    End Function

    ''' <summary>
    ''' Adds a new account under main code m_code and returns "Already Recorded", "Error" or
    ''' "Added". A name that already exists under that main code is rejected before any transaction
    ''' is opened.
    ''' </summary>
    Function SaveAcc(ByVal m_code As String, ByVal m_name As String, ByVal a_name As String) As String
        Dim qry As String

        qry = "select acc_name from  coa where main_code='" & Replace(m_code, "'", "''") & "' and acc_name='" & Replace(a_name, "'", "''") & "'"
        If oDb.selectdata(qry).Rows.Count > 0 Then
            msg = "Already Recorded"
            qry = ""
            Return msg
        Else
            oDb.transbegin()
            ' Reads the highest existing acc_code under this main code as a number, or 0 when none
            ' exists, to derive the next code.
            qry = "select coalesce(max(CAST(acc_code  as bigint)),0) as maxcode from coa where main_code ='" & Replace(m_code, "'", "''") & "'"
            Dim row As DataTable = Nothing
            row = oDb.selectdata(qry)
            Dim acc_code = ""
            If row(0)("maxcode") = 0 Then
                acc_code = "001"
            Else
                ' The running number is read from position 4 onward, which follows the
                ' three-character main code. For example, max 512007 gives "007", and that plus 1
                ' gives 8.
                acc_code = CInt(Mid(row(0)("maxcode"), 4, 10)) + 1
            End If
            ' Pads the running number to three digits and prefixes the main code, so 8 becomes
            ' 512008; numbers of 1000 or more are appended unpadded.
            If Len(acc_code) = 1 Then
                acc_code = m_code & "00" & acc_code
            ElseIf Len(acc_code) = 2 Then
                acc_code = m_code & "0" & acc_code
            Else
                acc_code = m_code & acc_code
            End If
            ' The parent code is the first two characters of the main code.
            Dim p_code = Mid(m_code, 1, 2)
            qry = " insert into coa (parent_code,main_code,main_name,acc_code,acc_name,is_subacc) values('" & Replace(p_code, "'", "''") & "','" & Replace(m_code, "'", "''") & "',N'" & Replace(m_name, "'", "''") & "','" & Replace(acc_code, "'", "''") & "',N'" & Replace(a_name, "'", "''") & "',0)"
            ' A negative result from execqry is treated as failure and rolled back; any other
            ' result commits.
            If (oDb.execqry(qry) < 0) Then
                oDb.transrollback()
                msg = "Error"
                Return msg
            Else
                oDb.transcommit()
                msg = "Added"
                Return msg
            End If
        End If
    End Function

    ''' <summary>
    ''' Renames the account with code ac_code inside a transaction and returns "Error " or "Edited".
    ''' </summary>
    Function updateAcc(ByVal ac_code As String, ByVal ac_name As String) As String
        Dim qry As String

        qry = "update coa set acc_name= N'" & Replace(ac_name, "'", "''") & "' where acc_code='" & Replace(ac_code, "'", "''") & "'"
        oDb.transbegin()
        If (oDb.execqry(qry) < 0) Then
            oDb.transrollback()
            msg = "Error "
            Return msg
        Else
            oDb.transcommit()
            msg = "Edited"
            Return msg
        End If

    End Function

    ''' <summary>
    ''' Refuses to delete an account that appears in any t_details row joined to a t_master row.
    ''' Otherwise it deletes inside a transaction and returns "Error " or "Deleted".
    ''' </summary>
    Function deleteAcc(ByVal ac_code As String) As String
        Dim qry As String

        qry = "select * from t_details t inner join t_master m on m.t_id=t.t_id where t.a_code='" & Replace(ac_code, "'", "''") & "'"
        If oDb.selectdata(qry).Rows.Count > 0 Then
            msg = "Account code already used. Cannot delete"
            Return msg
        Else
            qry = "delete from coa  where acc_code='" & Replace(ac_code, "'", "''") & "'"
            oDb.transbegin()
            If (oDb.execqry(qry) < 0) Then
                oDb.transrollback()
                msg = "Error "
                Return msg
            Else
                oDb.transcommit()
                msg = "Deleted"
                Return msg
            End If
        End If

    End Function

    ''' <summary>
    ''' Spells a non-negative integer in English words by recursion on place values, and each word
    ''' ends with a space. Zero returns an empty string, so zero remainders add nothing. For
    ''' example, 245 becomes "Two " &amp; "Hundreds " &amp; "Forty " &amp; "Five ".
    ''' </summary>
    Function NumberToText(ByVal n As Integer) As String
        Select Case n
            Case 0
                Return ""
            Case 1 To 19
                Return {"One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten",
                "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen",
                "Eighteen", "Nineteen"}(n - 1) & " "
            Case 20 To 99
                Return {"Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty",
                "Ninety"}(n \ 10 - 2) & " " & NumberToText(n Mod 10)
            Case 100 To 199
                Return "One Hundred " & NumberToText(n Mod 100)

            Case 200 To 999
                Return NumberToText(n \ 100) & "Hundreds " & NumberToText(n Mod 100)

            Case 1000 To 1999
                Return "One Thousand " & NumberToText(n Mod 1000)
            Case 2000 To 999999
                Return NumberToText(n \ 1000) & "Thousands " & NumberToText(n Mod 1000)
            Case 1000000 To 1999999
                Return "One Million " & NumberToText(n Mod 1000000)
            ' Select Case takes the first matching case, so values up to 1999999 are handled by
            ' the case above and this one applies from 2000000.
            Case 1000000 To 999999999
                Return NumberToText(n \ 1000000) & "Millions " & NumberToText(n Mod 1000000)
            Case 1000000000 To 1999999999
                Return "One Billion " & NumberToText(n Mod 1000000000)
            Case Else
                Return NumberToText(n \ 1000000000) & "Billion " & NumberToText(n Mod 1000000000)
        End Select
    End Function

    ''' <summary>
    ''' Spells an integer in Malayalam. Each exact round value from 20 up to 100000 listed below has
    ''' its own word, and it is matched before the range cases. Other values combine a prefix with
    ''' the rest, which comes from NumberToText.
    ''' </summary>
    Function NumberToText_Malayalam(ByVal n As Integer) As String
        Select Case n
            Case 0
                Return ""
            Case 1 To 19
                Return {"ഒന്ന്", "രണ്ട്", "മൂന്ന്", "നാല്", "അഞ്ച്", "ആറ്", "ഏഴ്", "എട്ട്", "ഒൻപത്", "പത്ത്",
                "പതിനൊന്ന്", "പന്ത്രണ്ട്", "പതിമൂന്ന്", "പതിനാല്", "പതിനഞ്ച്", "പതിനാറ്", "പതിനേഴ്",
                "പതിനെട്ട്", "പത്തൊൻപത്"}(n - 1) & " "
            Case 20
                Return {"ഇരുപത്"}(0) & " "
            Case 30
                Return {"മുപ്പത്"}(0) & " "
            Case 40
                Return {"നാൽപത്"}(0) & " "
            Case 50
                Return {"അൻപത്"}(0) & " "
            Case 60
                Return {"അറുപത്"}(0) & " "
            Case 70
                Return {"എഴുപത്"}(0) & " "
            Case 80
                Return {"എൺപത്"}(0) & " "
            Case 90
                Return {"തൊണ്ണൂറ്"}(0) & " "
            Case 100
                Return {"നൂറ്"}(0) & " "
            Case 200
                Return {"ഇരുനൂറ്"}(0) & " "
            Case 300
                Return {"മുന്നൂറ്"}(0) & " "
            Case 400
                Return {"നാനൂറ്"}(0) & " "
            Case 500
                Return {"അഞൂറ്"}(0) & " "
            Case 600
                Return {"അറുന്നൂറ്"}(0) & " "
            Case 700
                Return {"എഴുന്നൂറ്"}(0) & " "
            Case 800
                Return {"എണ്ണൂറ്"}(0) & " "
            Case 900
                Return {"തൊള്ളായിരം"}(0) & " "
            Case 1000
                Return {"ആയിരം"}(0) & " "
            Case 2000
                Return {"രണ്ടായിരം"}(0) & " "
            Case 3000
                Return {"മൂന്നായിരം"}(0) & " "
            Case 4000
                Return {"നാലായിരം"}(0) & " "
            Case 5000
                Return {"അഞ്ചായിരം"}(0) & " "
            Case 6000
                Return {"ആറായിരം"}(0) & " "
            Case 7000
                Return {"ഏഴയിരം"}(0) & " "

            Case 8000
                Return {"എട്ടായിരം"}(0) & " "
            Case 9000
                Return {"ഒൻപതിനായിരം"}(0) & " "
            Case 10000
                Return {"പതിനയിരം"}(0) & " "
            Case 11000
                Return {"പതിനൊന്നായിരം"}(0) & " "
            Case 12000
                Return {"പന്ത്രാണ്ടായിരം"}(0) & " "
            Case 13000
                Return {"പതിമൂന്നായിരം"}(0) & " "
            Case 14000
                Return {"പതിനലായിരം"}(0) & " "
            Case 15000
                Return {"പതിനഞ്ചായിരം"}(0) & " "
            Case 16000
                Return {"പതിനറായിരം"}(0) & " "
            Case 17000
                Return {"പതിനേഴായിരം"}(0) & " "
            Case 18000
                Return {"പതിനെട്ടായിരം"}(0) & " "
            Case 19000
                Return {"പത്തോൻപതായിരം"}(0) & " "
            Case 20000
                Return {"ഇരുപതിനായിരം"}(0) & " "
            Case 30000
                Return {"മുപ്പത്നായിരം"}(0) & " "
            Case 40000
                Return {"നാല്പതിനായിരം"}(0) & " "
            Case 50000
                Return {"അൻപതിനായിരം"}(0) & " "
            Case 60000
                Return {"അറുപതിനായിരം"}(0) & " "
            Case 70000
                Return {"എഴുപതിനായിരം"}(0) & " "
            Case 80000
                Return {"എൺപതിനായിരം"}(0) & " "
            Case 90000
                Return {"തൊണ്ണൂറായിരം"}(0) & " "
            Case 100000
                Return {"ഒരു ലക്ഷം"}(0) & " "
            ' Reached only for values that are not multiples of ten, because those are matched
            ' above. For 25, the prefix is picked at index 25\10-2 = 0, followed by
            ' NumberToText(5).
            Case 21 To 99
                Return {"ഇരുപത്തി", "മുപ്പത്തി", "നാല്പത്തി", "അൻപത്തി", "അറുപത്തി", "എഴുപത്തി", "എൺപത്തി",
                "തൊണ്ണൂറ്റി"}(n \ 10 - 2) & " " & NumberToText(n Mod 10)
            Case 101 To 199
                Return "ഒരു നൂറ്റി" & NumberToText(n Mod 100)
            Case 201 To 299
                Return "ഇരുനൂറ്റി" & NumberToText(n Mod 100)
            Case 301 To 399
                Return "മുന്നൂറ്റി" & NumberToText(n Mod 100)
            Case 401 To 499
                Return "നാനൂറ്റി" & NumberToText(n Mod 100)
            Case 501 To 599
                Return "അഞൂറ്റി" & NumberToText(n Mod 100)
            Case 601 To 699
                Return "അറുന്നൂറ്റി" & NumberToText(n Mod 100)
            Case 701 To 799
                Return "എഴുന്നൂറ്റി" & NumberToText(n Mod 100)
            Case 801 To 899
                Return "എണ്ണൂറ്റി" & NumberToText(n Mod 100)
            Case 901 To 999
                Return "തൊള്ളായിരത്തി" & NumberToText(n Mod 100)
            ' Values from 1001 to 1999 use a fixed thousand prefix, and the remainder modulo 1000
            ' is spelled by NumberToText.
            Case 1001 To 1999
                Return "ആയിരത്തി " & NumberToText(n Mod 1000)
            ' The thousands count n\1000 and the remainder n Mod 1000 are each spelled by
            ' NumberToText around the thousand word; for example, 2500 gives NumberToText(2), the
            ' word, then NumberToText(500).
            Case 2001 To 999999
                Return NumberToText(n \ 1000) & "ആയിരത്തി " & NumberToText(n Mod 1000)
            Case 1000000 To 1999999
                Return "One Million " & NumberToText(n Mod 1000000)
            Case 1000000 To 999999999
                Return NumberToText(n \ 1000000) & "Millions " & NumberToText(n Mod 1000000)
            Case 1000000000 To 1999999999
                Return "One Billion " & NumberToText(n Mod 1000000000)
            Case Else
                Return NumberToText(n \ 1000000000) & "Billion " & NumberToText(n Mod 1000000000)
        End Select
    End Function

End Class
