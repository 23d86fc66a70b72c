''' <summary>
''' Builds and checks registration keys derived from the company name, city and country. Both
''' routines turn each chosen character into one digit by taking its character code minus a small
''' offset, made positive, and keeping only the first digit of that number. GenrAuthKey interleaves
''' such digits with digits of an offset date number. chckAuthenticateOld reads the first adcompany
''' row, rebuilds a key of a different layout from those fields, and then takes characters from the
''' stored regkey to build a date string.
''' </summary>
Module ADSecurity
    Dim mQuery As String
    Dim mErrMessage As String

    Public Function GenrAuthKey(mcompname, mcity, mcountry, mvdate) As String
        Dim mKey1, mKey2, mKey3, mKey4, mKey5 As String
        Dim ctr As Integer
        GenrAuthKey = ""

        ' Str puts a leading space before non-negative numbers, which Trim removes. For example
        ' 12345678 becomes 2235678, which has only seven digits, so the later Mid call for
        ' positions 7 and 8 returns one character.
        mvdate = Trim(Str(Val(mvdate) - 10110000))

        If mcompname.Trim.Length <= 0 Then mcompname = "Z"
        If mcity.Trim.Length <= 0 Then mcity = "Z"
        If mcountry.Trim.Length <= 0 Then mcountry = "Z"

        ' Pads to at least 13 characters so that the Mid calls up to position 12 stay in range.
        ' With "ACME" (length 4) the loop runs from 4 to 12, nine times, giving "ACMEZZZZZZZZZ".
        For ctr = Len(mcompname) To 12 : mcompname = mcompname & "Z" : Next
        For ctr = Len(mcity) To 12 : mcity = mcity & "Z" : Next
        For ctr = Len(mcountry) To 12 : mcountry = mcountry & "Z" : Next


        mKey1 = "" : mKey2 = "" : mKey3 = "" : mKey4 = "" : mKey5 = ""
        For ctr = 1 To 3
            ' 'A' is code 65, and 65 minus 10 gives 55, so the digit is "5". 'Z' is code 90, which
            ' gives 80 and so "8".
            mKey1 = mKey1 & Left(Trim(Str(Math.Abs(Asc(Mid(mcompname, ctr, 1)) - 10))), 1)
        Next
        For ctr = 1 To 2
            mKey1 = mKey1 & Mid(mvdate, ctr, 1)
        Next

        ' Name positions 4 to 6 are never used. This group takes positions 7 to 9, and the next
        ' group takes 10 to 12.
        For ctr = 7 To 9
            mKey2 = mKey2 & Left(Trim(Str(Math.Abs(Asc(Mid(mcompname, ctr, 1)) - 10))), 1)
        Next
        For ctr = 3 To 4
            mKey2 = mKey2 & Mid(mvdate, ctr, 1)
        Next

        For ctr = 10 To 12
            mKey3 = mKey3 & Left(Trim(Str(Math.Abs(Asc(Mid(mcompname, ctr, 1)) - 10))), 1)
        Next
        For ctr = 5 To 6
            mKey3 = mKey3 & Mid(mvdate, ctr, 1)
        Next

        For ctr = 1 To 3
            mKey4 = mKey4 & Left(Trim(Str(Math.Abs(Asc(Mid(mcity, ctr, 1)) - 10))), 1)
        Next
        For ctr = 7 To 8
            mKey4 = mKey4 & Mid(mvdate, ctr, 1)
        Next

        For ctr = 1 To 3
            mKey5 = mKey5 & Left(Trim(Str(Math.Abs(Asc(Mid(mcountry, ctr, 1)) - 10))), 1)
        Next

        GenrAuthKey = mKey1 & "-" & mKey2 & "-" & mKey3 & "-" & mKey4 & "-" & mKey5
    End Function


    Public Sub chckAuthenticateOld()
        Dim MSG1, mcity, mCompname, mcountry As String
        Dim mval As Double
        Dim MSG2, mcompkey1, mcompkey2, mval1, mval2, mval3, mdtmm, mdtmax, mdtkey1, mdtkeyval, mdate As String
        Dim vrtrn As Boolean = False
        Dim tstring As String = ""
        Dim i, ival As Integer
        Dim dctr As Double
        Dim msuffix As Double
        Dim mdttbl As DataTable

        mCompname = "" : MSG2 = "" : MSG1 = "" : mcountry = "" : mcity = "" : mdtkey1 = "" : mdtkeyval = "" : mval = 0
        mcompkey1 = "" : mcompkey2 = "" : mval1 = "" : mval2 = "" : mval3 = "" : mdtmm = ""
        mQuery = "Select * from adcompany "
        mdttbl = DBFunctions.GetData(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        ' Only the first row is read. A DBNull field becomes an empty string, and an empty name,
        ' country or city then falls back to 'Z'.
        If mdttbl.Rows.Count > 0 Then
            mdtkeyval = Trim(IIf(IsDBNull(mdttbl.Rows(0).Item("regkey")) = True, "", mdttbl.Rows(0).Item("regkey")))
            mCompname = Trim(IIf(IsDBNull(mdttbl.Rows(0).Item("compname")) = True, "", mdttbl.Rows(0).Item("compname")))
            mcountry = Trim(IIf(IsDBNull(mdttbl.Rows(0).Item("compcoun")) = True, "", mdttbl.Rows(0).Item("compcoun")))
            mcity = Trim(IIf(IsDBNull(mdttbl.Rows(0).Item("compcity")) = True, "", mdttbl.Rows(0).Item("compcity")))
        End If

        If mCompname.Trim.Length <= 0 Then mCompname = "Z"
        If mcountry.Trim.Length <= 0 Then mcountry = "Z"
        If mcity.Trim.Length <= 0 Then mcity = "Z"


        MSG1 = "" : MSG2 = ""
        mval = Len(mCompname)
        For dctr = mval To 12 : mCompname = mCompname & "Z" : Next
        ' Unlike GenrAuthKey, this routine turns spaces into a lowercase 'z' after padding.
        mCompname = Replace(mCompname, " ", "z")
        mval = Len(mCompname)
        For i = 1 To 3
            mcompkey1 = mcompkey1 & Left(Trim(Str(Math.Abs(Asc(Mid(mCompname, i, 1)) - 10))), 1)
        Next
        For dctr = Int(mval / 2) To Int(mval / 2) + 2
            mcompkey2 = mcompkey2 & Left(Trim(Str(Math.Abs(Asc(Mid(mCompname, dctr, 1)) - 11))), 1)
        Next

        ' MSG1 and MSG2 are empty here, so MSG1 becomes thirteen 'Z' characters plus '_' (14
        ' characters). As a result mval1, mval2 and mval3 come out as 888, 777 and 778, since '_'
        ' is code 95 and 95 minus 11 is 84.
        mval = Len(MSG1)
        For dctr = mval To 12 : MSG1 = MSG1 & "Z" : Next
        MSG1 = MSG1 & "_" & MSG2
        MSG1 = Replace(MSG1, " ", "z")
        mval = Len(MSG1)
        For i = 1 To 3
            mval1 = mval1 & Left(Trim(Str(Math.Abs(Asc(Mid(MSG1, i, 1)) - 10))), 1)
        Next
        For dctr = Int(mval / 2) To Int(mval / 2) + 2
            mval2 = mval2 & Left(Trim(Str(Math.Abs(Asc(Mid(MSG1, dctr, 1)) - 11))), 1)
        Next
        For dctr = Int(mval - 2) To mval
            mval3 = mval3 & Left(Trim(Str(Math.Abs(Asc(Mid(MSG1, dctr, 1)) - 11))), 1)
        Next

        mval2 = mval2 & Left(Trim(Str(Math.Abs(Asc(Mid(mcountry, 1, 1)) - 10))), 1)
        mval3 = mval3 & Left(Trim(Str(Math.Abs(Asc(Mid(mcity, 1, 1)) - 10))), 1)


        mdtmax = "9999"
        mdtmm = ""
        For ival = 1 To 4
            mdtmm = mdtmm & Chr(Asc(Mid(mdtmax, ival, 1)) + 20)
        Next
        ' The rebuilt key places its shifted characters at positions 17, 23, 25 and 26. These
        ' follow from the group lengths 3, 3, 3, 4+1, 4+1 and 2, with a hyphen between groups.
        mdtkey1 = mcompkey1 & "-" & mcompkey2 & "-" & mval1 & "-" & mval2 & Mid(mdtmm, 1, 1) & "-" & mval3 & Mid(mdtmm, 2, 1) & "-" & Mid(mdtmm, 3, 2)

        If Len(Trim(mdtkeyval)) <= 0 Or Len(Trim(mdtkey1)) <= 0 Then vrtrn = True
        If Trim(mdtkeyval) = Trim(mdtkey1) Then
        End If

        mdtmm = ""
        For ival = 1 To 4
            mdtmm = mdtmm & Chr(Asc(Mid(mdtmax, ival, 1)) + 20)
        Next
        ' Reads the stored regkey at the same four positions that mdtkey1 uses for its shifted
        ' characters. It joins one numeric code per character into mdate.
        mdate = Asc(Val(Mid(mdtkeyval, 17, 1)) - 20) & Asc(Val(Mid(mdtkeyval, 23, 1)) - 20) & Asc(Val(Mid(mdtkeyval, 25, 1)) - 20) & Asc(Val(Mid(mdtkeyval, 26, 1)) - 20)

        ' The last two characters of mdate, read as a number from 1 to 12, choose a two-digit day
        ' count to append. Month 2 gives 28. Any other value leaves mdate unchanged.
        msuffix = Val(Right(mdate, 2))
        If msuffix = 1 Then
            mdate = mdate & "31"
        ElseIf msuffix = 2 Then
            mdate = mdate & "28"
        ElseIf msuffix = 3 Then
            mdate = mdate & "31"
        ElseIf msuffix = 4 Then
            mdate = mdate & "30"
        ElseIf msuffix = 5 Then
            mdate = mdate & "31"
        ElseIf msuffix = 6 Then
            mdate = mdate & "30"
        ElseIf msuffix = 7 Then
            mdate = mdate & "31"
        ElseIf msuffix = 8 Then
            mdate = mdate & "31"
        ElseIf msuffix = 9 Then
            mdate = mdate & "30"
        ElseIf msuffix = 10 Then
            mdate = mdate & "31"
        ElseIf msuffix = 11 Then
            mdate = mdate & "30"
        ElseIf msuffix = 12 Then
            mdate = mdate & "31"
        End If
        tstring = mdate
    End Sub


End Module
