' Shared helpers for comparing and normalizing shipment data held in DataRow objects, and for
' checking the installed data access components. Comparison runs from ShipmentsAreEqual through
' ShipmentsAreMostlyEqual down to FieldsAreEqual, field by field, with phone, fax and ship-to ZIP
' values first stripped of punctuation by StripPhoneNumber. Phone values can be compressed to bare
' characters or expanded into hyphenated groups by FormatPhoneNumber, and ZIP values are expanded
' by FormatZipCode. The only shared state is the compiled trimPhone pattern, used by both the
' stripping and the formatting paths.
Imports System.Text.RegularExpressions

Public Class DatabaseUtilities

    ''' <summary>
    ''' Matches one separator character each: parentheses, square brackets, plus, hyphen, backslash,
    ''' slash, period, comma, asterisk or any whitespace, so "(555) 123-4567" reduces to
    ''' "5551234567".
    ''' </summary>
    Private Shared trimPhone As New Regex("[\(\)\[\]\+\-\\\/\.\,\*\s]", RegexOptions.Compiled)

    Public Shared Function FieldsAreEqual(ByVal field1 As Object, ByVal field2 As Object) As Boolean
        ' Normalize database nulls to empty strings
        If TypeOf field1 Is DBNull AndAlso TypeOf field2 Is String AndAlso CStr(field2) = String.Empty Then
            Return True
        End If
        If TypeOf field1 Is String AndAlso TypeOf field2 Is DBNull AndAlso CStr(field1) = String.Empty Then
            Return True
        End If
        ' Values of different types never match, so an Integer 5 and the String "5" compare as
        ' unequal; two DBNull values always match.
        If field1.GetType Is field2.GetType Then
            If field1.GetType Is GetType(DBNull) Then
                Return True
            Else
                ' Same-type values are compared by their trimmed text, ignoring case, so " Main
                ' St" equals "MAIN ST".
                If String.Compare(field1.ToString.Trim, field2.ToString.Trim, True) = 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Else
            Return False
        End If
    End Function

    Public Shared Function ShipmentsAreMostlyEqual(ByVal row1 As DataRowView, ByVal row2 As DataRowView) As Boolean
        If row1 Is Nothing OrElse row2 Is Nothing Then Return False
        Return ShipmentsAreMostlyEqual(row1.Row, row2.Row)
    End Function

    Public Shared Function ShipmentsAreEqual(ByVal row1 As DataRowView, ByVal row2 As DataRowView) As Boolean
        If row1 Is Nothing OrElse row2 Is Nothing Then Return False
        Return ShipmentsAreEqual(row1.Row, row2.Row)
    End Function

    ''' <summary>
    ''' Full equality is the mostly-equal check plus a matching tracking number, so two rows that
    ''' differ only in ShipmentTrackingNumber are mostly equal but not equal.
    ''' </summary>
    Public Shared Function ShipmentsAreEqual(ByVal row1 As DataRow, ByVal row2 As DataRow) As Boolean
        If Not ShipmentsAreMostlyEqual(row1, row2) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipmentTrackingNumber"), row2.Item("ShipmentTrackingNumber")) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Returns False at the first field that differs; every column named here must exist in both
    ''' rows, or the Item lookup fails.
    ''' </summary>
    Public Shared Function ShipmentsAreMostlyEqual(ByVal row1 As DataRow, ByVal row2 As DataRow) As Boolean
        If row1 Is Nothing OrElse row2 Is Nothing Then Return False
        If Not FieldsAreEqual(row1.Item("StoreName"), row2.Item("StoreName")) Then Return False
        If Not FieldsAreEqual(row1.Item("StoreShipmentID"), row2.Item("StoreShipmentID")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipmentIsBackorder"), row2.Item("ShipmentIsBackorder")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipToCompany"), row2.Item("ShipToCompany")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipToAttention"), row2.Item("ShipToAttention")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipToAddress1"), row2.Item("ShipToAddress1")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipToAddress2"), row2.Item("ShipToAddress2")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipToCity"), row2.Item("ShipToCity")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipToState"), row2.Item("ShipToState")) Then Return False
        ' A DBNull ZIP becomes an empty string through ToString, and the stripped values are
        ' lowercased so letters in postal codes compare without regard to case.
        Dim zip1 As String = StripPhoneNumber(row1.Item("ShipToZIp").ToString).ToLower
        Dim zip2 As String = StripPhoneNumber(row2.Item("ShipToZip").ToString).ToLower
        ' Unequal ZIPs still match when one is a prefix of the other, so "12345" and "12345-6789"
        ' (stripped to "123456789") are treated as the same; an empty ZIP against a non-empty one
        ' never matches.
        If Not FieldsAreEqual(zip1, zip2) Then
            If zip1 <> String.Empty AndAlso zip2 <> String.Empty Then
                If Not zip1.StartsWith(zip2) AndAlso Not zip2.StartsWith(zip1) Then
                    Return False
                End If
            Else
                Return False
            End If
        End If

        If Not FieldsAreEqual(row1.Item("ShipToCountry"), row2.Item("ShipToCountry")) Then Return False
        ' Phone and fax numbers are compared after stripping separators, so "(555) 123-4567" and
        ' "555.123.4567" match; ShipFromZip, unlike ShipToZip, gets no prefix rule.
        If Not FieldsAreEqual(StripPhoneNumber(row1.Item("ShipToPhone").ToString), StripPhoneNumber(row2.Item("ShipToPhone").ToString)) Then Return False
        If Not FieldsAreEqual(StripPhoneNumber(row1.Item("ShipToFax").ToString), StripPhoneNumber(row2.Item("ShipToFax").ToString)) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipToEmail"), row2.Item("ShipToEmail")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromCompany"), row2.Item("ShipFromCompany")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromAttention"), row2.Item("ShipFromAttention")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromAddress1"), row2.Item("ShipFromAddress1")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromAddress2"), row2.Item("ShipFromAddress2")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromCity"), row2.Item("ShipFromCity")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromState"), row2.Item("ShipFromState")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromZip"), row2.Item("ShipFromZip")) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromCountry"), row2.Item("ShipFromCountry")) Then Return False
        If Not FieldsAreEqual(StripPhoneNumber(row1.Item("ShipFromPhone").ToString), StripPhoneNumber(row2.Item("ShipFromPhone").ToString)) Then Return False
        If Not FieldsAreEqual(StripPhoneNumber(row1.Item("ShipFromFax").ToString), StripPhoneNumber(row2.Item("ShipFromFax").ToString)) Then Return False
        If Not FieldsAreEqual(row1.Item("ShipFromEmail"), row2.Item("ShipFromEmail")) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Strips separators, splits off an extension and groups the digits by length; "555-123-4567
    ''' x12" becomes "5551234567x12", then phone "5551234567" and extension "x12", and finally
    ''' "555-123-4567 x12". VB treats Nothing as equal to String.Empty, so Nothing is returned
    ''' unchanged.
    ''' </summary>
    Public Shared Function FormatPhoneNumber(ByVal phone As String) As String
        Dim extension As String = String.Empty
        Try
            If phone = String.Empty Then Return phone
            phone = trimPhone.Replace(phone, String.Empty)
            ' The extension keeps its leading "x" and everything after the first x, whatever its
            ' case.
            If phone.ToLower.IndexOf("x") > -1 Then
                extension = phone.Substring(phone.ToLower.IndexOf("x"))
                phone = phone.Substring(0, phone.ToLower.IndexOf("x"))
            End If
            ' Text that still holds anything but digits after stripping is returned in its
            ' stripped form without further grouping.
            If Regex.Match(phone, "^[0-9]*$", RegexOptions.Compiled).Success Then
                If phone.Length = 7 Then
                    Return String.Format("{0}-{1} {2}", phone.Substring(0, 3), phone.Substring(3), extension).Trim
                ElseIf phone.Length = 10 Then
                    Return String.Format("{0}-{1}-{2} {3}", New Object() {phone.Substring(0, 3), phone.Substring(3, 3), phone.Substring(6), extension}).Trim
                ElseIf phone.Length = 11 Then
                    ' Eleven digits are grouped 1-3-3-4, as in "15551234567" to "1-555-123-4567";
                    ' twelve are grouped 2-3-3-4.
                    Return String.Format("{0}-{1}-{2}-{3} {4}", New Object() {phone.Substring(0, 1), phone.Substring(1, 3), phone.Substring(4, 3), phone.Substring(7), extension}).Trim
                ElseIf phone.Length = 12 Then
                    Return String.Format("{0}-{1}-{2}-{3} {4}", New Object() {phone.Substring(0, 2), phone.Substring(2, 3), phone.Substring(5, 3), phone.Substring(8), extension}).Trim
                ElseIf phone.Length = 13 Then
                    Return String.Format("{0}-{1}-{2}-{3}-{4} {5}", New Object() {phone.Substring(0, 1), phone.Substring(1, 2), phone.Substring(3, 3), phone.Substring(6, 3), phone.Substring(9), extension}).Trim
                Else
                    ' Lengths of fourteen or more are grouped 1-2-3-3-4 with any remaining digits
                    ' after a space; shorter lengths not handled above make Substring throw, and
                    ' the Catch then returns the digits and extension ungrouped.
                    Return String.Format("{0}-{1}-{2}-{3}-{4} {5} {6}", New Object() {phone.Substring(0, 1), phone.Substring(1, 2), phone.Substring(3, 3), phone.Substring(6, 3), phone.Substring(9, 4), phone.Substring(13), extension}).Trim
                End If
            Else
                Return phone
            End If
        Catch ex As Exception
            Return (phone & " " & extension).Trim
        End Try
    End Function

    ''' <summary>
    ''' Removes hyphens and spaces and inserts one hyphen after the fifth character when more
    ''' remain, so "123456789" and "12345 6789" both become "12345-6789", while "1234" stays "1234".
    ''' </summary>
    Private Shared Function FormatZipCode(ByVal zip As String) As String
        Dim strippedZip As String = zip.Replace("-", "").Replace(" ", "")
        If strippedZip.Length > 5 Then
            Return strippedZip.Substring(0, 5) & "-" & strippedZip.Substring(5)
        Else
            Return strippedZip
        End If
    End Function

    ''' <summary>
    ''' Unlike FormatPhoneNumber this keeps every remaining character, including letters and an
    ''' extension such as "x12", in place.
    ''' </summary>
    Private Shared Function StripPhoneNumber(ByVal phone As String) As String
        If phone = String.Empty Then Return phone
        Return trimPhone.Replace(phone, String.Empty).Trim
    End Function

    ''' <summary>
    ''' Nothing and DBNull become empty strings; tabs and line feeds become spaces and carriage
    ''' returns are dropped, so "a" CR LF "b" becomes "a b".
    ''' </summary>
    Public Shared Function CleanUpTextValue(ByVal value As Object) As String
        If value Is Nothing Then
            Return String.Empty
        ElseIf value Is DBNull.Value Then
            Return String.Empty
        Else
            Dim text As String = value.ToString
            Return text.Replace(Convert.ToChar(9), " ").Replace(Convert.ToChar(10), " ").Replace(Convert.ToChar(13), "")
        End If
    End Function

    ''' <summary>
    ''' Rewrites the column only when stripping changed the text, so a row whose value is already
    ''' compact is left untouched; null and empty values are skipped.
    ''' </summary>
    Public Shared Sub CompressPhoneField(ByVal row As DataRow, ByVal column As DataColumn)
        If row.IsNull(column) Then Return
        Dim text As String = row.Item(column).ToString
        If text = String.Empty Then Return
        Dim newText As String = StripPhoneNumber(text)
        If text <> newText Then row.Item(column) = newText
    End Sub

    Public Shared Function CompressPhoneFieldValue(ByVal value As Object) As String
        If value Is Nothing Then
            Return String.Empty
        ElseIf value Is DBNull.Value Then
            Return String.Empty
        Else
            Return StripPhoneNumber(value.ToString)
        End If
    End Function

    ''' <summary>
    ''' Reverses CompressPhoneField for display by writing the grouped form from FormatPhoneNumber,
    ''' again only when the text differs.
    ''' </summary>
    Public Shared Sub ExpandPhoneField(ByVal row As DataRow, ByVal column As DataColumn)
        If row.IsNull(column) Then Return
        Dim text As String = row.Item(column).ToString
        If text = String.Empty Then Return
        Dim newText As String = FormatPhoneNumber(text)
        If text <> newText Then row.Item(column) = newText
    End Sub

    Public Shared Sub ExpandZipField(ByVal row As DataRow, ByVal column As DataColumn)
        If row.IsNull(column) Then Return
        Dim text As String = row.Item(column).ToString
        If text = String.Empty Then Return
        Dim newText As String = FormatZipCode(text)
        If text <> newText Then row.Item(column) = newText
    End Sub

    ''' <summary>
    ''' Throws DataClientException when the FullInstallVer value under
    ''' HKLM\Software\Microsoft\DataAccess is missing, unreadable or below 2.7; when the key itself
    ''' is absent, installedVersion stays Nothing and the first error is raised.
    ''' </summary>
    Public Shared Sub TestMDAC()
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\DataAccess", False)
        Dim installedVersion As System.Version
        If Not key Is Nothing Then
            Try
                installedVersion = New System.Version(key.GetValue("FullInstallVer").ToString)
            Catch ex As Exception
                installedVersion = Nothing
            Finally
                ' Closing in Finally releases the registry handle whether or not the version text
                ' parsed.
                key.Close()
            End Try
        End If
        If installedVersion Is Nothing Then
            Throw New DataClientException("Microsoft Data Access (MDAC) is not installed on this computer. MDAC is required to access the carrier import and export tables.")
        Else
            ' Only the first digit of the minor number is compared, so "2.81.1117.0" reads as
            ' minor 8 and passes, while "2.6" fails.
            If (installedVersion.Major < 2) OrElse (installedVersion.Major = 2 AndAlso Integer.Parse(installedVersion.Minor.ToString.Substring(0, 1)) < 7) Then
                Throw New DataClientException(String.Format("Microsoft Data Access (MDAC) Version {0} is installed on this computer. MDAC 2.7 or higher is required to access the carrier import and export tables.", installedVersion))
            End If
        End If
    End Sub

End Class
