Imports System.Xml
Imports System.Management
Imports System.ServiceModel


''' <summary>
''' Builds a 16-character hardware-bound challenge, maps it to two expected response codes (Light
''' and Pro), and sets the registration level by comparing those codes with stored ones.
''' GenerateTheChallenge tries a fixed series of WMI and drive sources, writing only the first
''' usable source's characters into the shared ChallengeString and a matching "Y" flag into
''' HardwareRegistrationStatus. It then maps each challenge character through the per-position rows
''' loaded by LoadResponse, so LoadResponse must run first. Finally it calls
''' VerifyRegistrationStatus. The Registration form helpers display, paste and generate codes
''' through the same shared strings.
''' </summary>
Module ChallengeResponse
    ''' <summary>
    ''' Shared loop counter for the 1-to-36 column scans in both mapping routines; after a scan it
    ''' holds 37, not a found position.
    ''' </summary>
    Public challengelocatorrow As Integer

    Sub GenerateTheChallenge()
        Try
            'First lets harvest the Serial number of the Motherboard 
            Dim selectQuery As SelectQuery = New SelectQuery("Win32_BaseBoard")
            Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(selectQuery)
            ' If WMI returns several baseboard rows, the last one's serial number is kept. A null
            ' property throws here, and the outer Catch then skips the cleanup below.
            For Each info In search.Get
                strMotherBoardID = info("SerialNumber").ToString
            Next
            'strip the bad characters from the motherboards serial number
            sBadCharCode = "=+~`!/<>?\|*:'[]{};'""<>,._-@#%^&$0 "
            ' Removes every listed punctuation character, the space and the digit 0 one at a time,
            ' then uppercases, so that only letters and nonzero digits count toward the length
            ' tests.
            For i = 1 To Len(sBadCharCode)
                Temp = Mid(sBadCharCode, i, 1)
                strMotherBoardID = Replace(strMotherBoardID, Temp, "")
                strMotherBoardID = strMotherBoardID.ToUpper
            Next
            ' Eight usable characters are needed to fill the eight odd positions. With fewer, this
            ' source is dropped and the processor ID is tried next. Example: a stripped serial
            ' "AB12CD34EF" puts A,B,1,2,C,D,3,4 into positions 1,3,5,…,15.
            If Len(strMotherBoardID) >= 8 Then
                Try
                    ' The Mid statement overwrites in place and never lengthens its target.
                    ' ChallengeString must therefore already hold 16 characters and
                    ' HardwareRegistrationStatus at least 7, or these assignments throw and the
                    ' flag is not set.
                    Mid$(ChallengeString, 1, 1) = Mid(strMotherBoardID, 1, 1)
                    Mid$(ChallengeString, 3, 1) = Mid(strMotherBoardID, 2, 1)
                    Mid$(ChallengeString, 5, 1) = Mid(strMotherBoardID, 3, 1)
                    Mid$(ChallengeString, 7, 1) = Mid(strMotherBoardID, 4, 1)
                    Mid$(ChallengeString, 9, 1) = Mid(strMotherBoardID, 5, 1)
                    Mid$(ChallengeString, 11, 1) = Mid(strMotherBoardID, 6, 1)
                    Mid$(ChallengeString, 13, 1) = Mid(strMotherBoardID, 7, 1)
                    Mid$(ChallengeString, 15, 1) = Mid(strMotherBoardID, 8, 1)
                    ' Flag position 1 records that the motherboard serial supplied the odd
                    ' challenge positions.
                    Mid$(HardwareRegistrationStatus, 1, 1) = "Y"
                Catch ex As Exception
                End Try
            End If
            ' Cleanup has its own Try so that a failure while disposing cannot undo the characters
            ' already written.
            Try
                search.Dispose()
                info.Dispose()
                search = Nothing
                info = Nothing
            Catch ex As Exception
            End Try


        Catch ex As Exception
        End Try
        Try
            Dim selectQuery1 As SelectQuery = New SelectQuery("Win32_processor")
            Dim search1 As ManagementObjectSearcher = New ManagementObjectSearcher(selectQuery1)
            ' The processor is only queried when the motherboard serial was too short. Each later
            ' source adds the earlier sources to this guard, so at most one source fills the odd
            ' positions.
            If Len(strMotherBoardID) < 8 Then
                For Each info In search1.Get
                    strProcessorId = info("processorId").ToString
                Next
                'strip the bad characters from the processor ID
                sBadCharCode = "=+~`!/<>?\|*:'[]{};'""<>,._-@#%^&$0 "
                For i = 1 To Len(sBadCharCode)
                    Temp = Mid(sBadCharCode, i, 1)
                    strProcessorId = Replace(strProcessorId, Temp, "")
                    strProcessorId = strProcessorId.ToUpper
                Next
                If Len(strProcessorId) >= 8 Then
                    Try
                        ' Mid(…, 1, 2) yields two characters, but a Mid statement of length 1
                        ' replaces only one. Position 1 therefore still receives the first
                        ' character.
                        Mid$(ChallengeString, 1, 1) = Mid(strProcessorId, 1, 2)
                        Mid$(ChallengeString, 3, 1) = Mid(strProcessorId, 2, 1)
                        Mid$(ChallengeString, 5, 1) = Mid(strProcessorId, 3, 1)
                        Mid$(ChallengeString, 7, 1) = Mid(strProcessorId, 4, 1)
                        Mid$(ChallengeString, 9, 1) = Mid(strProcessorId, 5, 1)
                        Mid$(ChallengeString, 11, 1) = Mid(strProcessorId, 6, 1)
                        Mid$(ChallengeString, 13, 1) = Mid(strProcessorId, 7, 1)
                        Mid$(ChallengeString, 15, 1) = Mid(strProcessorId, 8, 1)
                        ' Flag position 2 marks the processor ID as the source.
                        Mid$(HardwareRegistrationStatus, 2, 1) = "Y"
                    Catch ex As Exception
                    End Try
                End If
            End If
            Try
                search1.Dispose()
                info.Dispose()
                search1 = Nothing
                info = Nothing
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        Try
            Dim selectQuery2 As SelectQuery = New SelectQuery("Win32_BIOS")
            Dim search2 As ManagementObjectSearcher = New ManagementObjectSearcher(selectQuery2)
            ' The BIOS version is the third source for the odd positions. It is read only when
            ' both earlier IDs stripped to fewer than 8 characters.
            If Len(strMotherBoardID) < 8 And Len(strProcessorId) < 8 Then
                For Each info In search2.Get
                    strBiosId = info("version").ToString
                Next
                'strip the bad characters from the bios Id
                sBadCharCode = "=+~`!/<>?\|*:'[]{};'""<>,._-@#%^&$0 "
                For i = 1 To Len(sBadCharCode)
                    Temp = Mid(sBadCharCode, i, 1)
                    strBiosId = Replace(strBiosId, Temp, "")
                    strBiosId = strBiosId.ToUpper
                Next
                If Len(strBiosId) >= 8 Then
                    Try
                        Mid$(ChallengeString, 1, 1) = Mid(strBiosId, 1, 2)
                        Mid$(ChallengeString, 3, 1) = Mid(strBiosId, 2, 1)
                        Mid$(ChallengeString, 5, 1) = Mid(strBiosId, 3, 1)
                        Mid$(ChallengeString, 7, 1) = Mid(strBiosId, 4, 1)
                        Mid$(ChallengeString, 9, 1) = Mid(strBiosId, 5, 1)
                        Mid$(ChallengeString, 11, 1) = Mid(strBiosId, 6, 1)
                        Mid$(ChallengeString, 13, 1) = Mid(strBiosId, 7, 1)
                        Mid$(ChallengeString, 15, 1) = Mid(strBiosId, 8, 1)
                        ' Flag position 3 marks the BIOS version as the source.
                        Mid$(HardwareRegistrationStatus, 3, 1) = "Y"
                    Catch ex As Exception
                    End Try
                End If
            End If
            Try
                search2.Dispose()
                info.Dispose()
                search2 = Nothing
                info = Nothing
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        Try
            Dim selectQuery3 As SelectQuery = New SelectQuery("Win32_BIOS")
            Dim search3 As ManagementObjectSearcher = New ManagementObjectSearcher(selectQuery3)
            ' The BIOS release date is read only when every earlier source fell short. Its
            ' threshold is 5 characters, so it fills just positions 1,3,5,7,9.
            If Len(strMotherBoardID) < 8 And Len(strProcessorId) < 8 And Len(strBiosId) < 8 Then
                For Each info In search3.Get
                    strBiosSerialNumber = info("ReleaseDate").ToString
                Next
                'strip the bad characters from the bios Serial Number
                sBadCharCode = "=+~`!/<>?\|*:'[]{};'""<>,._-@#%^&$0 "
                For i = 1 To Len(sBadCharCode)
                    Temp = Mid(sBadCharCode, i, 1)
                    strBiosSerialNumber = Replace(strBiosSerialNumber, Temp, "")
                    strBiosSerialNumber = strBiosSerialNumber.ToUpper
                Next
                ' Positions 11 to 15 keep whatever ChallengeString already held, because this
                ' source supplies only five characters.
                If Len(strBiosSerialNumber) >= 5 Then
                    Try
                        Mid$(ChallengeString, 1, 1) = Mid(strBiosSerialNumber, 1, 2)
                        Mid$(ChallengeString, 3, 1) = Mid(strBiosSerialNumber, 2, 1)
                        Mid$(ChallengeString, 5, 1) = Mid(strBiosSerialNumber, 3, 1)
                        Mid$(ChallengeString, 7, 1) = Mid(strBiosSerialNumber, 4, 1)
                        Mid$(ChallengeString, 9, 1) = Mid(strBiosSerialNumber, 5, 1)
                        Mid$(HardwareRegistrationStatus, 4, 1) = "Y"
                    Catch ex As Exception
                    End Try
                End If
            End If
            Try
                search3.Dispose()
                info.Dispose()
                search3 = Nothing
                info = Nothing
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        Try
            If Len(strMotherBoardID) < 8 And Len(strProcessorId) < 8 And Len(strBiosId) < 8 And Len(strBiosSerialNumber) < 5 Then
                ' Reads the total size of the drive whose letter is the first character of the
                ' application directory, e.g. "C" from a C:\ path. Example: "256060514304" strips
                ' its zeros to "256651434", putting 2,5,6,6,5 into positions 1,3,5,7,9.
                strDriveSize = My.Computer.FileSystem.GetDriveInfo(Mid(My.Application.Info.DirectoryPath.ToString, 1, 1)).TotalSize.ToString
                'strip the bad characters from the drive size
                sBadCharCode = "=+~`!/<>?\|*:'[]{};'""<>,._-@#%^&$0 "
                For i = 1 To Len(sBadCharCode)
                    Temp = Mid(sBadCharCode, i, 1)
                    strDriveSize = Replace(strDriveSize, Temp, "")
                    strDriveSize = strDriveSize.ToUpper
                Next
                If Len(strDriveSize) >= 5 Then
                    Try
                        Mid$(ChallengeString, 1, 1) = Mid(strDriveSize, 1, 2)
                        Mid$(ChallengeString, 3, 1) = Mid(strDriveSize, 2, 1)
                        Mid$(ChallengeString, 5, 1) = Mid(strDriveSize, 3, 1)
                        Mid$(ChallengeString, 7, 1) = Mid(strDriveSize, 4, 1)
                        Mid$(ChallengeString, 9, 1) = Mid(strDriveSize, 5, 1)
                        ' Flag position 5 marks the drive size as the source.
                        Mid$(HardwareRegistrationStatus, 5, 1) = "Y"
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            ' Only this step and the MAC step write the even positions, and they run only when
            ' every odd-position source was rejected. The drive-size test here is under 8, not the
            ' under-5 used to accept it, so a 5- to 7-digit drive size still lets this step run.
            If Len(strMotherBoardID) < 8 And Len(strProcessorId) < 8 And Len(strBiosId) < 8 And Len(strBiosSerialNumber) < 5 And Len(strDriveSize) < 8 Then
                Dim objWMIService As ManagementObjectSearcher = New ManagementObjectSearcher("Select * From Win32_OperatingSystem")
                Dim objItems As ManagementObjectCollection = objWMIService.Get
                For Each objItem As ManagementObject In objItems
                    ' The last operating-system row's serial number is kept.
                    WindowsSerialNumber = objItem("SerialNumber").ToString
                Next
                objWMIService.Dispose()
                objWMIService = Nothing
                'strip the bad characters from the operating system serial number
                sBadCharCode = "=+~`!/<>?\|*:'[]{};'""<>,._-@#%^&$ "
                For i = 1 To Len(sBadCharCode)
                    Temp = Mid(sBadCharCode, i, 1)
                    WindowsSerialNumber = Replace(WindowsSerialNumber, Temp, "")
                    WindowsSerialNumber = WindowsSerialNumber.ToUpper
                Next
                If Len(WindowsSerialNumber) >= 8 Then
                    Try
                        ' Writes the eight even positions 2 to 16, interleaving with the odd
                        ' positions set above.
                        Mid$(ChallengeString, 2, 1) = Mid(WindowsSerialNumber, 1, 1)
                        Mid$(ChallengeString, 4, 1) = Mid(WindowsSerialNumber, 2, 1)
                        Mid$(ChallengeString, 6, 1) = Mid(WindowsSerialNumber, 3, 1)
                        Mid$(ChallengeString, 8, 1) = Mid(WindowsSerialNumber, 4, 1)
                        Mid$(ChallengeString, 10, 1) = Mid(WindowsSerialNumber, 5, 1)
                        Mid$(ChallengeString, 12, 1) = Mid(WindowsSerialNumber, 6, 1)
                        Mid$(ChallengeString, 14, 1) = Mid(WindowsSerialNumber, 7, 1)
                        Mid$(ChallengeString, 16, 1) = Mid(WindowsSerialNumber, 8, 1)
                        ' Flag position 6 marks the operating-system serial as the source.
                        Mid$(HardwareRegistrationStatus, 6, 1) = "Y"
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            If Len(strMotherBoardID) < 8 And Len(strProcessorId) < 8 And Len(strBiosId) < 8 And Len(strBiosSerialNumber) < 5 And Len(strDriveSize) < 8 And Len(WindowsSerialNumber) < 8 Then
                ' Only IP-enabled adapters are queried, and the MAC address of the last one
                ' returned is kept, with its colons removed.
                Dim query As String = "SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = True"
                Dim search4 As ManagementObjectSearcher = New ManagementObjectSearcher(query)
                Dim info As ManagementObjectCollection = search4.Get()
                For Each Obj As ManagementObject In info
                    strMacAddress = Obj("MacAddress").ToString.Replace(":", "")
                Next
                'strip the bad characters from the operating system network mac address
                sBadCharCode = "=+~`!/<>?\|*:'[]{};'""<>,._-@#%^&$ "
                For i = 1 To Len(sBadCharCode)
                    Temp = Mid(sBadCharCode, i, 1)
                    strMacAddress = Replace(strMacAddress, Temp, "")
                    strMacAddress = strMacAddress.ToUpper
                Next
                ' No minimum length is checked here. Example: "00:1A:2B:3C:4D:5E" becomes
                ' "001A2B3C4D5E", and with zeros kept, positions 2 to 16 get 0,0,1,A,2,B,3,C.
                Try
                    Mid$(ChallengeString, 2, 1) = Mid(strMacAddress, 1, 1)
                    Mid$(ChallengeString, 4, 1) = Mid(strMacAddress, 2, 1)
                    Mid$(ChallengeString, 6, 1) = Mid(strMacAddress, 3, 1)
                    Mid$(ChallengeString, 8, 1) = Mid(strMacAddress, 4, 1)
                    Mid$(ChallengeString, 10, 1) = Mid(strMacAddress, 5, 1)
                    Mid$(ChallengeString, 12, 1) = Mid(strMacAddress, 6, 1)
                    Mid$(ChallengeString, 14, 1) = Mid(strMacAddress, 7, 1)
                    Mid$(ChallengeString, 16, 1) = Mid(strMacAddress, 8, 1)
                    ' Flag position 7 marks the MAC address as the source.
                    Mid$(HardwareRegistrationStatus, 7, 1) = "Y"
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try

        ' For each challenge position i, scans the 36 characters of row i-1 of
        ' ChallengeResponseArray. For every column k that holds the challenge character, it
        ' appends the k-th character of the string form of ChallengeResponseCharArray. A challenge
        ' character absent from its row appends nothing, leaving the response shorter than 16.
        Try
            CorrectResponseStringLight = ""
            For i = 1 To 16
                For challengelocatorrow = 1 To 36
                    If (Mid(ChallengeString, i, 1) = (Mid(ChallengeResponseArray(i - 1), challengelocatorrow, 1))) Then
                        CorrectResponseStringLight &= Mid(ChallengeResponseCharArray.ToString, challengelocatorrow, 1)
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
        ' Same mapping with the Pro rows, so one challenge yields two different expected
        ' responses.
        Try
            CorrectResponseStringPro = ""
            For i = 1 To 16
                For challengelocatorrow = 1 To 36
                    If (Mid(ChallengeString, i, 1) = (Mid(ChallengeResponseArrayPro(i - 1), challengelocatorrow, 1))) Then
                        CorrectResponseStringPro &= Mid(ChallengeResponseCharArray.ToString, challengelocatorrow, 1)
                    End If
                Next
            Next
        Catch ex As Exception
        End Try

        ' Runs only after both expected responses are rebuilt, since the verification compares
        ' against them.
        Try
            VerifyRegistrationStatus()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sets sIsRegistered to 0, 1 (Light) or 2 (Pro). It checks the response saved in My.Settings
    ''' first, then the code in registration.xml, so a match in the XML file overrides the settings
    ''' result.
    ''' </summary>
    Sub VerifyRegistrationStatus()
        Try
            sIsRegistered = 0
        Catch e11 As Exception
            ErrorHandler("RST02")
        End Try
        Try
            ' The empty-string guard stops an empty stored response from matching when the
            ' challenge mapping produced nothing.
            If CorrectResponseStringLight <> "" AndAlso (My.Settings.sResponseString.ToString = CorrectResponseStringLight) Then
                sIsRegistered = 1
            End If
            ' Pro is tested after Light, so if both somehow match, level 2 wins.
            If CorrectResponseStringPro <> "" AndAlso (My.Settings.sResponseString.ToString = CorrectResponseStringPro) Then
                sIsRegistered = 2
            End If
        Catch e10 As Exception
            ErrorHandler("RST12")
        End Try

        'Do we have the registration key in the registration XML file?
        Try
            Const sXmlInFile As String = "registration.xml"
            Dim KeyDoc As New Xml.XmlDocument
            Try
                ' The file is read from the application directory. If loading fails, the error is
                ' reported and DocumentElement is Nothing, so the next line throws and is reported
                ' as RST10.
                KeyDoc.Load(My.Application.Info.DirectoryPath & "\" & sXmlInFile)
            Catch e4 As Exception
                ErrorHandler("RST04")
            End Try
            ' Only the direct "Settings" child of the root is read. The reader then walks its
            ' descendants, taking the text of any ResponseCode element; with several, the last one
            ' wins.
            Dim keyNode As Xml.XmlNode = KeyDoc.DocumentElement.SelectSingleNode("Settings")
            Dim readKey As New XmlNodeReader(keyNode)
            While readKey.Read
                If readKey.NodeType = XmlNodeType.Element Then
                    Select Case readKey.Name
                        Case "ResponseCode"
                            Try
                                ' If no ResponseCode is found, XMLStoredRegistrationCode keeps
                                ' whatever value it held before this call.
                                XMLStoredRegistrationCode = readKey.ReadString
                            Catch e8 As Exception
                                ErrorHandler("RST08")
                            End Try
                    End Select
                End If
            End While
            Try
                KeyDoc = Nothing
                readKey = Nothing
            Catch e9 As Exception
                ErrorHandler("RST09")
            End Try
        Catch e10 As Exception
            ErrorHandler("RST10")
        End Try

        Try
            ' A match with the XML code also records the matched response in
            ' StudioorProRegistrationCode. The settings match above does not set it.
            If CorrectResponseStringLight <> "" AndAlso (XMLStoredRegistrationCode = CorrectResponseStringLight) Then
                sIsRegistered = 1
                StudioorProRegistrationCode = CorrectResponseStringLight
            End If
            If CorrectResponseStringPro <> "" AndAlso (XMLStoredRegistrationCode = CorrectResponseStringPro) Then
                sIsRegistered = 2
                StudioorProRegistrationCode = CorrectResponseStringPro
            End If
        Catch e11 As Exception
            ErrorHandler("RST11")
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds both responses for a challenge typed into the generator boxes rather than the local
    ''' hardware challenge. This overwrites the shared CorrectResponseStringLight and
    ''' CorrectResponseStringPro, which DisplaytheChallenge and VerifyRegistrationStatus read later.
    ''' </summary>
    Sub Generator_SubmitAuthorization()
        Try
            GeneratorChallengeString = ""
            ' The four boxes are concatenated with no separator, so each should hold 4 characters
            ' for positions 1 to 16 to line up with the 16 rows.
            GeneratorChallengeString = Registration.Generator_ChallengeCode1_tbox.Text & Registration.Generator_ChallengeCode2_tbox.Text & Registration.Generator_ChallengeCode3_tbox.Text & Registration.Generator_ChallengeCode4_tbox.Text
            GeneratorCorrectResponseString = ""
            Try
                CorrectResponseStringLight = ""
                ' Same column lookup as in GenerateTheChallenge, applied to the typed challenge.
                For i = 1 To 16
                    For challengelocatorrow = 1 To 36
                        If (Mid(GeneratorChallengeString, i, 1) = (Mid(ChallengeResponseArray(i - 1), challengelocatorrow, 1))) Then
                            CorrectResponseStringLight &= Mid(ChallengeResponseCharArray.ToString, challengelocatorrow, 1)
                        End If
                    Next
                Next
            Catch ex As Exception
            End Try
            Try
                CorrectResponseStringPro = ""
                For i = 1 To 16
                    For challengelocatorrow = 1 To 36
                        If (Mid(GeneratorChallengeString, i, 1) = (Mid(ChallengeResponseArrayPro(i - 1), challengelocatorrow, 1))) Then
                            CorrectResponseStringPro &= Mid(ChallengeResponseCharArray.ToString, challengelocatorrow, 1)
                        End If
                    Next
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        Try
            ' Splits the Light response into four 4-character groups: characters 1–4, 5–8, 9–12,
            ' 13–16. A response shorter than 16 leaves later boxes short or empty.
            Registration.Generator_ReponseCode1_tbox.Text = Mid(CorrectResponseStringLight, 1, 4)
            Registration.Generator_ReponseCode2_tbox.Text = Mid(CorrectResponseStringLight, 5, 4)
            Registration.Generator_ReponseCode3_tbox.Text = Mid(CorrectResponseStringLight, 9, 4)
            Registration.Generator_ReponseCode4_tbox.Text = Mid(CorrectResponseStringLight, 13, 4)
        Catch ex As Exception
        End Try
        Try
            ' Splits the Pro response into four groups the same way, for the Pro boxes.
            Registration.StudioProGenerator_ReponseCode1_tbox.Text = Mid(CorrectResponseStringPro, 1, 4)
            Registration.StudioProGenerator_ReponseCode2_tbox.Text = Mid(CorrectResponseStringPro, 5, 4)
            Registration.StudioProGenerator_ReponseCode3_tbox.Text = Mid(CorrectResponseStringPro, 9, 4)
            Registration.StudioProGenerator_ReponseCode4_tbox.Text = Mid(CorrectResponseStringPro, 13, 4)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Fills the 16 per-position lookup rows for Light and Pro. It must run before
    ''' GenerateTheChallenge or Generator_SubmitAuthorization reads ChallengeResponseArray or
    ''' ChallengeResponseArrayPro.
    ''' </summary>
    Public Sub LoadResponse()
        Try
            ' Row index n serves challenge position n+1. The mapping loops scan 36 columns per
            ' row, the length of these strings.
            ChallengeResponseArray(0) = "IBTFGEC9PJV27DK5YNU8A6HW03O1SRMLQ4ZX"
            ChallengeResponseArray(1) = "HU6MVFZSQ7Y8B90AJTL52NIOXDGEC1PK3WR4"
            ChallengeResponseArray(2) = "ZUH4J9B2IQNS0AT3Y8XR76D1LCWPMOFKE5VG"
            ChallengeResponseArray(3) = "CLIXJS3NV70RDGQ2M4Y6WUKBFH519PTEZ8AO"
            ChallengeResponseArray(4) = "J8C3WE9T16GZHKN4FLR2POIYA5DMQXBVU07S"
            ChallengeResponseArray(5) = "P60US23MKWR587VNB49XCEZAHGQT1LDYJIOF"
            ChallengeResponseArray(6) = "8TRZKNDBJOME92IQGF4YASWV70H6L3PC5X1U"
            ChallengeResponseArray(7) = "58K0HMARJZGEIF7UDN61PLY4Q9S2TO3VCBXW"
            ChallengeResponseArray(8) = "WI3ATVDZKLR69G8S1PBUCEH04Q5OFY2JX7NM"
            ChallengeResponseArray(9) = "Y2DQ54RN1CLPTI3XZSKWOG7A8BVHU609MEJF"
            ChallengeResponseArray(10) = "VLE6NFWJ4KO0T1UBZ89GH72XRSPQYIA3MC5D"
            ChallengeResponseArray(11) = "XF192TIB645CL8ARQOP3ZN7ES0DWKVGJHMYU"
            ChallengeResponseArray(12) = "NPXWVJ9R1QDGKSMBOU7FAI0C23LZTE85Y4H6"
            ChallengeResponseArray(13) = "76DAUNCV58H9WJK2ZPLQBRI1OGMX30YT4FSE"
            ChallengeResponseArray(14) = "KNUHSWV3M9502841JFRY7ZQOBECAGLIT6PDX"
            ChallengeResponseArray(15) = "84V2PT5IRHQFXLBA7UO9JKZGN6031MYSDECW"
        Catch ex As Exception
        End Try
        Try
            ChallengeResponseArrayPro(0) = "VGLYNZH8FW1BED0MA9T7QR3KC2I5J4OUS6XP"
            ChallengeResponseArrayPro(1) = "FQAEH7N2ZI6XOD3YRSG0LM4PWB58TJVU9C1K"
            ChallengeResponseArrayPro(2) = "B49CTZMWQP03JXY5L1VGO2U87FNKSHAE6IRD"
            ChallengeResponseArrayPro(3) = "HK78WOZILD3URB6TM0QF4JG215AXEYPCNVS9"
            ChallengeResponseArrayPro(4) = "NGUZ45QM9IRFB0C6DLOVJAS8HWTEX327KPY1"
            ChallengeResponseArrayPro(5) = "17C5XGR4F9DI82ANLP3YH0SBM6WVOKTZUJQE"
            ChallengeResponseArrayPro(6) = "AW19S672CMNVYOLGZDKIURTHF8P0X5JBE3Q4"
            ChallengeResponseArrayPro(7) = "LU3YJO9SWF268KD5IMZHTRG4VCEBNPQX1A70"
            ChallengeResponseArrayPro(8) = "KMIWRGJYNDVFU4SH87E0BL5T32ZCO6X19AQP"
            ChallengeResponseArrayPro(9) = "7MC9XOKEL50HD2R3BSYVQF84AI1JU6GZWTPN"
            ChallengeResponseArrayPro(10) = "VC4PO6297BRL8TXFQHSD1WMAZ0NJ3EKG5YUI"
            ChallengeResponseArrayPro(11) = "KGXEYB3S4CLWMHTNRPQA2J579OV061IFD8ZU"
            ChallengeResponseArrayPro(12) = "Q7WP1Z63VLO5GIHNXTE2YCDAFJK8UB9MR40S"
            ChallengeResponseArrayPro(13) = "1PX9RA0QWDMULHZSTYV2EFKON8B63C5I74JG"
            ChallengeResponseArrayPro(14) = "7PFDJSM3OHZXL4902URB6I8YWVQE5TNGAKC1"
            ChallengeResponseArrayPro(15) = "GPEX9IDKC6VM4UO750TR8YJNQ2LW3H1SBFZA"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows the challenge as four 4-character groups. The response boxes are filled only when the
    ''' current level is 1 or 2, using the matching expected response.
    ''' </summary>
    Public Sub DisplaytheChallenge()
        Try
            Registration.ChallengeCode1_tbox.Text = Mid(ChallengeString, 1, 4)
            Registration.ChallengeCode2_tbox.Text = Mid(ChallengeString, 5, 4)
            Registration.ChallengeCode3_tbox.Text = Mid(ChallengeString, 9, 4)
            Registration.ChallengeCode4_tbox.Text = Mid(ChallengeString, 13, 4)
        Catch ex As Exception
        End Try

        Try
            If sIsRegistered = 1 Then
                Registration.ReponseCode1_tbox.Text = Mid(CorrectResponseStringLight, 1, 4)
                Registration.ReponseCode2_tbox.Text = Mid(CorrectResponseStringLight, 5, 4)
                Registration.ReponseCode3_tbox.Text = Mid(CorrectResponseStringLight, 9, 4)
                Registration.ReponseCode4_tbox.Text = Mid(CorrectResponseStringLight, 13, 4)
            ElseIf sIsRegistered = 2 Then
                Registration.ReponseCode1_tbox.Text = Mid(CorrectResponseStringPro, 1, 4)
                Registration.ReponseCode2_tbox.Text = Mid(CorrectResponseStringPro, 5, 4)
                Registration.ReponseCode3_tbox.Text = Mid(CorrectResponseStringPro, 9, 4)
                Registration.ReponseCode4_tbox.Text = Mid(CorrectResponseStringPro, 13, 4)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Despite its name, this fills the generator's challenge boxes. It expects clipboard text as
    ''' four 4-character groups, each followed by one separator, e.g. "ABCD-EFGH-IJKL-MNOP", taking
    ''' characters 1–4, 6–9, 11–14 and 16–19.
    ''' </summary>
    Public Sub Response_Registration_Paste()
        Try
            ' If reading the clipboard fails, ClipboardRegistrationResponse keeps its previous
            ' value, and the boxes below are filled from that.
            ClipboardRegistrationResponse = Clipboard.GetText
        Catch ex As Exception
        End Try
        Try
            Registration.Generator_ChallengeCode1_tbox.Text = Mid(ClipboardRegistrationResponse, 1, 4)
            Registration.Generator_ChallengeCode2_tbox.Text = Mid(ClipboardRegistrationResponse, 6, 4)
            Registration.Generator_ChallengeCode3_tbox.Text = Mid(ClipboardRegistrationResponse, 11, 4)
            Registration.Generator_ChallengeCode4_tbox.Text = Mid(ClipboardRegistrationResponse, 16, 4)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the local response boxes from clipboard text in the same separated four-group layout,
    ''' skipping characters 5, 10 and 15.
    ''' </summary>
    Public Sub PasteResponse()
        Try
            ClipboardRegistrationResponse = Clipboard.GetText
        Catch ex As Exception
        End Try
        Try
            Registration.ReponseCode1_tbox.Text = Mid(ClipboardRegistrationResponse, 1, 4)
            Registration.ReponseCode2_tbox.Text = Mid(ClipboardRegistrationResponse, 6, 4)
            Registration.ReponseCode3_tbox.Text = Mid(ClipboardRegistrationResponse, 11, 4)
            Registration.ReponseCode4_tbox.Text = Mid(ClipboardRegistrationResponse, 16, 4)
        Catch ex As Exception
        End Try
    End Sub
End Module
