''' <summary>
''' Keeps two settings tables, the GPS file layout and the treadmill limits, as text files with one
''' value per line in the current directory. When a file is missing, short or unreadable, the whole
''' table falls back to built-in defaults. It turns altitude changes into incline percentages and
''' snaps and clamps them to the treadmill limits. It also checks a stored licence keycode against a
''' number hashed from the Windows serial number. Settings travel as SortedList objects with fixed
''' key names, so the readers, the default builders and the writers must agree on the key set and
''' the line order. The licensing file also marks EULA acceptance: the file existing means accepted,
''' and its first line is the keycode.
''' </summary>
Module modProc
    Public Const iTrial = 30                ' trial days
    Public Const sWebsite = "http://www.ObvoDor.biz/"
    Public Const sVersion = "Version 1.0"
    Private Const sOverrideKey = "caelum"
    Private Const sExecutable = "TreadmillTracks.exe"
    Private Const sFileLicensing = "Licensing.dat"
    Private Const sGPS = "GPS.ini"
    Private Const sTreadmill = "Treadmill.ini"

    Public Function ReadGPSIni() As SortedList
        Dim dictGPS As New SortedList
        Dim iCount As Int16
        Dim ioStream As System.IO.StreamReader
        Dim sLine As String

        If System.IO.File.Exists(sGPS) = False Then
            ReadGPSIni = DefaultGPSIni()
            Exit Function
        End If

        Try
            ioStream = System.IO.File.OpenText(sGPS)

            iCount = 0
            Do
                sLine = ioStream.ReadLine()
                ' Only the two label lines skip the numeric test. A non-numeric line anywhere else
                ' ends the loop, and so does end of file, because ReadLine then returns Nothing
                ' and IsNumeric(Nothing) is False.
                If Not IsNumeric(sLine) And iCount <> 3 And iCount <> 4 Then Exit Do
                Select Case iCount
                    Case 0
                        dictGPS.Add("HeaderLine", CShort(sLine))
                    Case 1
                        dictGPS.Add("AltitudeColumn", CShort(sLine))
                    Case 2
                        dictGPS.Add("LegColumn", CShort(sLine))
                    Case 3
                        dictGPS.Add("Feet", Trim(sLine))
                    Case 4
                        dictGPS.Add("Mile", Trim(sLine))
                    Case 5
                        dictGPS.Add("FeetToMile", CShort(sLine))
                End Select
                ' iCount counts the accepted lines, so reaching 6 means every key was added. For
                ' example, a five-line file exits at iCount 5 and gets the defaults.
                iCount = iCount + 1
            Loop Until sLine Is Nothing
            ioStream.Close()

        Catch ex As Exception
            ' Resetting the count sends a failed read, such as CShort overflowing on a value above
            ' 32767, down the default path below.
            iCount = 0
            If ioStream IsNot Nothing Then ioStream.Close()
        End Try

        If iCount < 6 Then
            ReadGPSIni = DefaultGPSIni()
            Exit Function
        End If

        ReadGPSIni = dictGPS
    End Function
    ''' <summary>
    ''' Built-in fallback with the same six keys that the reader and writer use. The numbers here
    ''' are Integer, not the Short values that ReadGPSIni parses.
    ''' </summary>
    Private Function DefaultGPSIni() As SortedList
        Dim dictGPS As New SortedList

        dictGPS.Add("HeaderLine", 1)
        dictGPS.Add("AltitudeColumn", 3)
        dictGPS.Add("LegColumn", 5)
        dictGPS.Add("Feet", "ft")
        dictGPS.Add("Mile", "mi")
        dictGPS.Add("FeetToMile", 5280)

        DefaultGPSIni = dictGPS
    End Function
    ''' <summary>
    ''' Writes the values in the exact line order ReadGPSIni expects. A missing key writes an empty
    ''' line, which makes the next read fall back to the defaults.
    ''' </summary>
    Public Sub WriteGPSIni(ByVal dictGPS As SortedList)
        Dim ioStream As System.IO.TextWriter

        ioStream = System.IO.File.CreateText(sGPS)
        ioStream.WriteLine(dictGPS.Item("HeaderLine"))
        ioStream.WriteLine(dictGPS.Item("AltitudeColumn"))
        ioStream.WriteLine(dictGPS.Item("LegColumn"))
        ioStream.WriteLine(dictGPS.Item("Feet"))
        ioStream.WriteLine(dictGPS.Item("Mile"))
        ioStream.WriteLine(dictGPS.Item("FeetToMile"))
        ioStream.Close()
    End Sub
    ''' <summary>
    ''' Rise over run as a percentage, rounded to two decimals. For example, altitude 100 to 103
    ''' over a length of 150 gives 3/150*100 = 2. The numbered lines let the handler report the
    ''' failing step through Erl.
    ''' </summary>
    Public Function InclineCalc(ByVal dAlt As Double, ByVal dNextAlt As Double, ByVal dLength As Double) As Double
        On Error GoTo ErrorInclineCalc

100:    InclineCalc = 0#
200:    InclineCalc = Math.Round((dNextAlt - dAlt) / dLength * 100, 2)
        Exit Function
ErrorInclineCalc:
        Dim sTemp As String

        sTemp = "Error at " & Str(Erl()) & ": " & Err.Description
        MsgBox(sTemp, MsgBoxStyle.Critical, "Error")
        MsgBox(dNextAlt)
        MsgBox(dAlt)
        MsgBox(dLength)
    End Function
    ''' <summary>
    ''' Snaps the incline to the nearest multiple of Round, then clamps it. The raw value is tested
    ''' against MinIncline, but the rounded value is tested against MaxIncline. The treadmill file
    ''' is re-read on every call.
    ''' </summary>
    Public Function InclineCheck(ByVal dIncline As Double) As Double
        Dim dictTreadmill As New SortedList
        Dim dRoundIncline As Double

        On Error GoTo ErrorInclineCheck

100:    dictTreadmill = ReadTreadmillIni()

200:    dRoundIncline = Math.Round(dIncline / dictTreadmill("Round")) * dictTreadmill("Round")

210:    If dIncline < dictTreadmill("MinIncline") Then
            InclineCheck = dictTreadmill("MinIncline")
            Exit Function
        End If
220:    If dRoundIncline > dictTreadmill("MaxIncline") Then
            InclineCheck = dictTreadmill("MaxIncline")
            Exit Function
        End If

        InclineCheck = dRoundIncline
        Exit Function

ErrorInclineCheck:
        Dim sTemp As String

        sTemp = "Error at " & Str(Erl()) & ": " & Err.Description
        MsgBox(sTemp, MsgBoxStyle.Critical, "Error")
        ' Returns whatever rounding was reached before the error, which is 0 if the failure came
        ' before step 200.
        InclineCheck = dRoundIncline
    End Function
    ''' <summary>
    ''' Expects seven numeric lines in a fixed order. Six are enough, because a missing LastSpeed is
    ''' filled from MinSpeed. Fewer than six lines, or any exception, yields the defaults.
    ''' </summary>
    Public Function ReadTreadmillIni() As SortedList
        Dim dictTreadmill As New SortedList
        Dim iCount As Int16
        Dim ioStream As System.IO.StreamReader
        Dim sLine As String
        Dim dSpeed As Double

        If System.IO.File.Exists(sTreadmill) = False Then
            ReadTreadmillIni = DefaultTreadmillIni()
            Exit Function
        End If

        Try
            ioStream = System.IO.File.OpenText(sTreadmill)

            iCount = 0
            Do
                ' Trim turns the Nothing returned at end of file into an empty string, so the Loop
                ' Until test never fires. The loop stops only at the first blank or non-numeric
                ' line.
                sLine = Trim(ioStream.ReadLine())
                If Not IsNumeric(sLine) Then Exit Do
                Select Case iCount
                    Case 0
                        dictTreadmill.Add("MinIncline", CDbl(sLine))
                    Case 1
                        dictTreadmill.Add("MaxIncline", CDbl(sLine))
                    Case 2
                        dictTreadmill.Add("Round", CDbl(sLine))
                    Case 3
                        dictTreadmill.Add("MinSpeed", CDbl(sLine))
                        ' Kept aside so that a six-line file can reuse MinSpeed as LastSpeed.
                        dSpeed = CDbl(sLine)
                    Case 4
                        dictTreadmill.Add("MaxSpeed", CDbl(sLine))
                    Case 5
                        dictTreadmill.Add("SendTone", CShort(sLine))
                    Case 6
                        dictTreadmill.Add("LastSpeed", CDbl(sLine))
                End Select
                iCount = iCount + 1
            Loop Until sLine Is Nothing
        Catch ex As Exception
            iCount = 0
        End Try

        If iCount < 6 Then
            ReadTreadmillIni = DefaultTreadmillIni()
        Else
            ' For example, a six-line file reaches iCount 6 and gets LastSpeed equal to MinSpeed.
            If iCount < 7 Then
                dictTreadmill.Add("LastSpeed", dSpeed)
            End If
            ReadTreadmillIni = dictTreadmill
        End If
        ' Closes the stream on both paths, including after an exception.
        If ioStream IsNot Nothing Then ioStream.Close()
    End Function
    Private Function DefaultTreadmillIni() As SortedList
        Dim dictTreadmill As New SortedList

        dictTreadmill.Add("MinIncline", 1.5)
        dictTreadmill.Add("MaxIncline", 10)
        dictTreadmill.Add("Round", 0.5)
        dictTreadmill.Add("MinSpeed", 1)
        dictTreadmill.Add("MaxSpeed", 10)
        dictTreadmill.Add("SendTone", 2)
        dictTreadmill.Add("LastSpeed", 1)

        DefaultTreadmillIni = dictTreadmill
    End Function
    ''' <summary>
    ''' The line order must match ReadTreadmillIni. The seventh line, LastSpeed, is written too, so
    ''' saved speed survives between runs.
    ''' </summary>
    Public Sub WriteTreadmillIni(ByVal dictTreadmill As SortedList)
        Dim ioStream As System.IO.TextWriter

        ioStream = System.IO.File.CreateText(sTreadmill)
        ioStream.WriteLine(dictTreadmill.Item("MinIncline"))
        ioStream.WriteLine(dictTreadmill.Item("MaxIncline"))
        ioStream.WriteLine(dictTreadmill.Item("Round"))
        ioStream.WriteLine(dictTreadmill.Item("MinSpeed"))
        ioStream.WriteLine(dictTreadmill.Item("MaxSpeed"))
        ioStream.WriteLine(dictTreadmill.Item("SendTone"))
        ioStream.WriteLine(dictTreadmill.Item("LastSpeed"))
        ioStream.Close()
    End Sub

    ''' <summary>
    ''' Returns the first line of the licensing file, or an empty string if the file is absent.
    ''' </summary>
    Private Function LicenseRead() As String
        Dim sKeycode As String = ""

        If System.IO.File.Exists(sFileLicensing) Then
            Dim ioStream As System.IO.StreamReader
            ioStream = System.IO.File.OpenText(sFileLicensing)
            sKeycode = ioStream.ReadLine()
            ioStream.Close()
        End If

        Return sKeycode
    End Function
    ''' <summary>
    ''' Overwrites the licensing file with the keycode. Any failure returns False. Because the
    ''' file's existence also counts as EULA acceptance, a successful write implies acceptance.
    ''' </summary>
    Public Function LicenseWrite(ByVal sKeycode As String) As Boolean

        On Error GoTo WriteError
100:    Dim ioStream As System.IO.TextWriter
110:    ioStream = System.IO.File.CreateText(sFileLicensing)
200:    ioStream.WriteLine(sKeycode)
210:    ioStream.Close()
300:    LicenseWrite = True
        Exit Function
WriteError:
        LicenseWrite = False
    End Function
    ''' <summary>
    ''' Builds the licence table: install date from the creation time of the current directory, the
    ''' operating system serial number from WMI, the stored keycode, and ValidKey. The key is valid
    ''' when it matches the decimal hash of the serial or the override constant, ignoring case.
    ''' </summary>
    Public Function LicenseInfo() As SortedList
        Dim dictInfo As New SortedList
        Dim dtmInstalled As DateTime = System.IO.Directory.GetCreationTime(System.IO.Directory.GetCurrentDirectory())
        dictInfo.Add("InstallDate", dtmInstalled.ToShortDateString())

        Dim searcher2nd As New System.Management.ManagementObjectSearcher("select * from Win32_OperatingSystem")
        Dim collection2nd As System.Management.ManagementObjectCollection = searcher2nd.Get()
        Dim siSerial As String = ""
        Dim objmo As System.Management.ManagementObject

        ' Takes the first non-blank serial. Dashes are then stripped before hashing, so
        ' "ABC-12-345" becomes "ABC12345".
        For Each objmo In collection2nd
            siSerial = objmo.Item("SerialNumber")
            siSerial = Trim(siSerial)
            If Len(siSerial) > 0 Then Exit For
        Next
        siSerial = Replace(siSerial, "-", "")
        dictInfo.Add("SerialNumber", siSerial)
        searcher2nd.Dispose()
        searcher2nd = Nothing
        objmo.Dispose()
        objmo = Nothing

        Dim sKeycode As String = LicenseRead()
        sKeycode = Trim(sKeycode)
        dictInfo.Add("Keycode", sKeycode)

        Dim lPin As Int64 = HashPin(siSerial)
        ' Str puts a leading space before positive numbers, so the PIN is trimmed before the
        ' comparison.
        If StrComp(sKeycode, Trim(Str(lPin)), CompareMethod.Text) = 0 Or StrComp(sKeycode, sOverrideKey, CompareMethod.Text) = 0 Then
            dictInfo.Add("ValidKey", True)
        Else
            dictInfo.Add("ValidKey", False)
        End If

        LicenseInfo = dictInfo
    End Function
    ''' <summary>
    ''' Uses only the last four characters of the serial, and of those only the 1st and 3rd. Each
    ''' contributes (Asc + 4) times 31 to the power of its distance from the end. For a tail of
    ''' "2345": 54*29791 + 56*31 = 1610450. An empty serial returns 0.
    ''' </summary>
    Private Function HashPin(ByVal sSerial As String) As Int64
        Dim iCount As Integer
        Dim lAscii As Int64
        Dim l32 As Integer

        lAscii = 0

        sSerial = Trim(sSerial)
        l32 = Len(sSerial)
        If l32 = 0 Then Exit Function

        sSerial = Mid(sSerial, l32 - 3, 4)

        For iCount = 1 To Len(sSerial) Step 2
            Dim sLetter As String

            l32 = Len(sSerial) - iCount
            sLetter = Trim(Mid(sSerial, iCount, 1))
            lAscii = CLng(31 ^ l32)
            lAscii = (Asc(sLetter) + 4) * lAscii
            HashPin = HashPin + lAscii
        Next

    End Function
    ''' <summary>
    ''' Acceptance depends only on the licensing file existing, not on its contents.
    ''' </summary>
    Public Function EULAAccepted() As Boolean
        EULAAccepted = False
        If System.IO.File.Exists(sFileLicensing) Then EULAAccepted = True
    End Function
    ''' <summary>
    ''' CreateText empties an existing licensing file, so accepting again erases any stored keycode.
    ''' </summary>
    Public Function EULAAccept() As Boolean
        On Error GoTo WriteError
100:    Dim ioStream As System.IO.TextWriter
110:    ioStream = System.IO.File.CreateText(sFileLicensing)
200:    ioStream.Close()
300:    EULAAccept = True
        Exit Function
WriteError:
        EULAAccept = False
    End Function
End Module
