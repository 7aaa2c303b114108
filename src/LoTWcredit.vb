' Reads text files into string arrays and matches LoTW and card credit records against a list of
' QSO lines. LoTWFileRead drops any credit line whose leading number appears in QSOIgnoreArray, so
' that module array must be filled first, for example from QSOIgnoreFileRead. TmpDXQIndex builds a
' sorted call-sign index from the QSO lines. FindFirstInstance and CountNumberOf then locate a
' call in a sorted array and count its entries. CountCreditType tallies records in the
' module-level LoTWArray, which must already hold lines that passed LoTWFileRead's length filter.
Imports System.IO
Module LoTWcredit
    Public DXQlines As New List(Of String)
    Public DXQfilename As String
    Public LoTWfilename As String
    Public DXQArray As Array
    Public DXQIndexCall As Array
    Public DXQIndexPtr As Array
    Public LoTWArray As Array
    Public TmpDXQArray As Array
    Public QSOIgnoreArray As Array
    Public DXQString As String
    Public LOTWString As String
    Public LoTWFilePointer As Integer
    Public DXQFilePointer As Integer
    Public NILFilePointer As Integer
    Public ArrayPointer As Integer
    Public InsertColumn As Integer
    Public LoTWCreditCount As Integer
    Public CARDCreditCount As Integer
    Public NILCount As Integer
    Public QSONumber As String
    Public QSODate As String
    Public QSOTime As String
    Public QSOCall As String
    Public QSOMode As String
    Public QSOBand As String
    Public Tempcolumn As Integer
    Public NILFileName As String
    Public CurrentDate As Date

    ''' <summary>
    ''' A missing file yields an empty array, so the ignore loops in LoTWFileRead run zero times
    ''' instead of failing on a null array.
    ''' </summary>
    Function QSOIgnoreFileRead(ByVal FileName As String)
        If My.Computer.FileSystem.FileExists(FileName) Then Return DXQFileRead(FileName)
        Return New String() {}
    End Function

    Function ADIFfieldNames(ByVal FileName As String)

        Dim templines As New List(Of String) 'filles with temporary file string lines
        Dim ReadFlag As Boolean = False
        Dim Counter As Integer
        Dim ADIFline As String


        ' Lines up to and including the "<eoh>" header end, matched case-insensitively, are
        ' skipped. After it, only lines that start with "<" and have a ":" before the first ">"
        ' are kept.
        Using ADIFreader As New StreamReader(FileName)
            'Step 1, read files
            Do Until ADIFreader.EndOfStream
                ADIFline = ADIFreader.ReadLine
                If ReadFlag Then
                    If Left(ADIFline, 1) = "<" And
                        InStr(ADIFline, ">") > 0 And
                         InStr(ADIFline, ":") > 0 And
                          InStr(ADIFline, ":") < InStr(ADIFline, ">") Then
                        templines.Add(ADIFline)
                    End If
                Else
                    If LCase(ADIFline) = "<eoh>" Then ReadFlag = True

                End If
            Loop
        End Using

        'Step 2, remove field values and remove error strings from TempLines
        For Counter = 0 To templines.Count - 1
            ' A field line such as "<CALL:5>K1ABC" keeps only its name, "CALL". All other lines are
            ' turned into the placeholder.
            If Mid(templines(Counter), 1, 1) = "<" Then
                templines(Counter) = Mid(templines(Counter), 2, InStr(templines(Counter), ":") - 2)
            Else
                templines(Counter) = "0           "
            End If
        Next
        'remove the error strings
        templines.RemoveAll(Function(Line) Line = "0           ")

        'now load the templines in the the return array
        Dim ReturnArray(templines.Count - 1) As String
        For Counter = 0 To templines.Count - 1
            ReturnArray(Counter) = templines(Counter)
        Next


        Return ReturnArray

    End Function


    Function LoTWFileRead(ByVal FileName As String)


        Dim templines As New List(Of String)
        Dim NILFlag As Boolean = False
        Dim LoTWCount As Integer
        Dim Counter1 As Integer
        Dim ReturnArrayLoTW As String() 'array containing LoTW records to be returned to the main application

        Using LoTWFile As New StreamReader(FileName)

            Do Until LoTWFile.EndOfStream
                templines.Add(UCase(LoTWFile.ReadLine))
            Loop

        End Using
        LoTWCount = 0

        'read to count the number of LoTW entries so the return array can be correctly dimensioned.

        For I = 0 To templines.Count - 1
            ' A credit record must start with a digit, be longer than 87 characters once trailing
            ' spaces are removed, and hold "LOTW" or "CARD" in columns 13 to 16. Lines were
            ' upper-cased on reading, so lower-case tags also match.
            If InStr("0123456789", Mid(templines(I), 1, 1)) > 0 And
                        Len(RTrim(templines(I))) > 87 And
                         (Mid(templines(I), 13, 4) = "LOTW" Or Mid(templines(I), 13, 4) = "CARD") Then
                NILFlag = False
                For PointerQSOIgnore = 0 To QSOIgnoreArray.Length - 1
                    ' The first 12 columns, right-trimmed, are compared with the leading digits of
                    ' each ignore line. An ignore line "1234 dup" gives "1234", which excludes a
                    ' record that begins "1234" followed by spaces.
                    If ReadToFirstNonDigit(QSOIgnoreArray(PointerQSOIgnore)) = RTrim(Mid(templines(I), 1, 12)) Then

                        NILFlag = True

                        Exit For
                    End If
                Next
                If Not NILFlag Then LoTWCount = LoTWCount + 1
            End If
        Next


        'dimension the return array.
        Counter1 = 0
        ' When nothing qualifies, LoTWCount is 0 and ReDim(-1) gives an empty array. The second
        ' pass must apply exactly the same tests as the counting pass, or Counter1 would overrun
        ' the array or leave trailing Nothing entries.
        ReDim ReturnArrayLoTW(LoTWCount - 1)

        For I = 0 To templines.Count - 1

            If InStr("0123456789", Mid(templines(I), 1, 1)) > 0 And
                        Len(RTrim(templines(I))) > 87 And
                         (Mid(templines(I), 13, 4) = "LOTW" Or Mid(templines(I), 13, 4) = "CARD") Then

                NILFlag = False
                For PointerQSOIgnore = 0 To QSOIgnoreArray.Length - 1
                    If ReadToFirstNonDigit(QSOIgnoreArray(PointerQSOIgnore)) = RTrim(Mid(templines(I), 1, 12)) Then

                        NILFlag = True

                        Exit For
                    End If
                Next
                If Not NILFlag Then
                    ReturnArrayLoTW(Counter1) = templines(I)
                    Counter1 = Counter1 + 1
                End If

            End If
        Next

        Return ReturnArrayLoTW

    End Function
    Function DXQFileRead(ByVal FileName As String)

        Dim DXQfilelines As New List(Of String)

        Using DXQfile As New StreamReader(FileName)

            Do Until DXQfile.EndOfStream
                DXQfilelines.Add(DXQfile.ReadLine)

            Loop

        End Using

        Dim returnarray(DXQfilelines.Count - 1) As String

        For I = 0 To DXQfilelines.Count - 1
            returnarray(I) = DXQfilelines(I)
        Next
        Return returnarray

    End Function
    Function CountCreditType(ByVal CreditString As String)

        Dim Creditcounter As Integer = 0

        For Each LoTWRecord As String In LoTWArray
            ' Substring(12, 4) is zero-based and covers the same columns 13 to 16 that
            ' LoTWFileRead tested with Mid. Shorter strings would throw an exception here.
            If LoTWRecord.Substring(12, 4) = CreditString Then
                Creditcounter += 1
            End If
        Next

        Return Creditcounter

    End Function
    Function TmpDXQIndex(ByVal DXQtmparray As Array)

        Dim TmpDXQIndexArray(DXQtmparray.Length - 1) As Object
        Dim TmpDXQIndexPointer As Integer = 0

        For I = 0 To DXQtmparray.Length - 1
            If DXQtmparray(I).length > 27 Then
                TmpDXQIndexArray(I) = Mid(DXQtmparray(I), 15, 12) + Convert.ToString(I)
                TmpDXQIndexPointer += 1
            Else
                TmpDXQIndexArray(I) = "empty record"
            End If

        Next

        Array.Sort(TmpDXQIndexArray)

        Dim Returnarray(TmpDXQIndexPointer - 1) As Object

        TmpDXQIndexPointer = 0
        For I = 0 To DXQtmparray.Length - 1
            ' Placeholders and empty keys are dropped after sorting, so the result holds exactly
            ' the TmpDXQIndexPointer real keys, in sorted order.
            If TmpDXQIndexArray(I) = "empty record" Or TmpDXQIndexArray(I) = "" Then
            Else
                Returnarray(TmpDXQIndexPointer) = TmpDXQIndexArray(I)
                TmpDXQIndexPointer += 1
            End If

        Next

        Return Returnarray


    End Function
    Function FindFirstInstance(ByVal ThisCallSign As String, ByVal ThisArray As Array)

        Dim Bsearch As New ArrayList(ThisArray)
        Dim TempPointer As Integer

        ' The search needs ThisArray sorted and compares whole strings. A miss returns a negative
        ' value, so the loop is skipped and the negative value is returned. A hit may land on any
        ' of several equal entries, so the loop walks back to the first one.
        TempPointer = Bsearch.BinarySearch(ThisCallSign)

        Do While TempPointer > 0
            If ThisCallSign = Bsearch(TempPointer - 1) Then
                TempPointer -= 1
            Else
                Exit Do
            End If
        Loop

        Return TempPointer
    End Function
    Function CountNumberOf(ByVal Ptr As Integer, ByVal ThisArray As Array)

        Dim tempcount As Integer = 1

        If Ptr >= 0 Then
            ' This counts the run of equal neighbours starting at Ptr. For {"A","B","B","B","C"}
            ' with Ptr 1, the result is 3. A negative Ptr, as FindFirstInstance returns on a miss,
            ' gives 0.
            Do While Ptr < ThisArray.Length - 1
                If ThisArray(Ptr) = ThisArray(Ptr + 1) Then
                    tempcount += 1
                Else
                    Exit Do
                End If
                Ptr += 1
            Loop
        Else
            'the callsign does not show in the qso list
            tempcount = 0
        End If


        Return tempcount

    End Function
    Function ReadToFirstNonDigit(ByVal ThisString As String)
        Dim DigitCount As Integer = 0
        ' Stops at the first non-digit or at the string's end. "123ABC" gives "123", while a
        ' string that starts with a non-digit gives an empty string.
        Do While DigitCount < Len(ThisString) AndAlso InStr("0123456789", Mid(ThisString, DigitCount + 1, 1)) > 0
            DigitCount += 1
        Loop
        Return Left(ThisString, DigitCount)
    End Function

End Module
