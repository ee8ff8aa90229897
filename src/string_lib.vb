''' <summary>
''' Cleans and parses text: two trimmers treat every character with code 32 or below as blank, a
''' filter keeps only characters below code 128, and ExtractRates reads two integers from a line by
''' splitting on the shared separators (space and tab).
''' </summary>
Module string_lib
    Public separators() As String = {" ", Chr(9)}

    Public Function TrimComplete(ByVal sValue As String) As String
        Dim i, k As Integer
        Dim s As String
        Dim sName As String = sValue
        Dim iLen As Integer = Len(sValue)

        ' Example: "  ab " stops the forward loop at i = 3, leaving "ab ", then the backward loop
        ' stops at i = 2, so Left returns "ab"; an all-blank value ends empty.
        If iLen > 0 Then
            For i = 1 To iLen
                If Asc(Mid(sName, i, 1)) > 32 Then Exit For
            Next i
            sName = Mid(sName, i)
            iLen = Len(sName)
            If iLen > 0 Then
                For i = iLen To 1 Step -1
                    If Asc(Mid(sName, i, 1)) > 32 Then Exit For
                Next i
            End If
            sName = Left(sName, i)
        End If
        TrimComplete = sName
    End Function

    Public Function TrimRight(ByVal sValue As String) As String
        Dim i, k As Integer
        Dim s As String
        Dim sName As String = sValue
        Dim iLen As Integer = Len(sValue)

        If iLen > 0 Then
            iLen = Len(sName)
            If iLen > 0 Then
                ' An all-blank value runs this loop down to i = 0, so Left returns an empty
                ' string.
                For i = iLen To 1 Step -1
                    If Asc(Mid(sName, i, 1)) > 32 Then Exit For
                Next i
            End If
            sName = Left(sName, i)
        End If
        TrimRight = sName
    End Function

    Public Function StripSpecialCharacters(ByVal sIn As String) As String
        Dim i, ind As Integer
        Dim s, sTmp, sOut, sChr As String
        Dim iLen As Integer = Len(sIn)

        sOut = Space(iLen)
        sOut = sIn
        sTmp = sOut
        ind = 1

        ' ind is the next write slot and never passes i, so kept characters shift left in place;
        ' "aé b" becomes "a b".
        For i = 1 To iLen
            sChr = CChar(Mid(sOut, i, 1))
            If AscW(sChr) < 128 Then
                Mid$(sTmp, ind, 1) = sChr
                ind += 1
            End If
        Next i
        If ind > 1 Then
            sTmp = Left(sTmp, ind - 1)
        Else
            sTmp = ""
        End If
        StripSpecialCharacters = sTmp
    End Function

    ''' <summary>
    ''' Only text after the first ".. " is split; any token count other than one or two leaves num1
    ''' and num2 unchanged, and a failed TryParse sets its target to 0.
    ''' </summary>
    Public Sub ExtractRates(ByVal line As String, ByRef num1 As Integer, ByRef num2 As Integer)
        Dim pos As Integer
        Dim rates() As String
        pos = InStr(line, ".. ")
        If pos > 0 Then
            line = Mid(line, pos + 3)
        End If
        rates = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
        If rates.Length = 1 Then
            ' A single even-length numeric token is cut in half, so "1224" gives 12 and 24.
            If (IsNumeric(rates(0)) AndAlso rates(0).Length Mod 2 = 0) Then
                Integer.TryParse(Mid(rates(0), 1, rates(0).Length / 2), num1)
                Integer.TryParse(Mid(rates(0), rates(0).Length / 2 + 1), num2)
            End If
        ElseIf rates.Length = 2 Then
            Integer.TryParse(rates(0), num1)
            Integer.TryParse(rates(1), num2)
        End If
    End Sub

End Module
