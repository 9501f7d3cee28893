Imports System.Text
Imports System.IO

Module License
    Public HDDID As String
    Public RegKey As String
    Public KeyRegistryLocator As Microsoft.Win32.RegistryKey
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias _
        "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal _
        lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef _
        lpVolumeSerialNumber As Integer, ByVal lpMaximumComponentLength As _
        Integer, ByVal lpFileSystemFlags As Integer, ByVal _
        lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) _
        As Integer

    Public Function GetVolumeSerialNumber(Optional ByVal strDriveLetter As String = _
                "C:\") As String
        Dim serialNum As Long
        Dim maxLenOfFileName As Integer
        Dim fileSysFlags As Integer
        Dim rtnCode As Long
        Dim volName As String
        Dim fileSysName As String

        volName = Space$(256)
        fileSysName = Space$(256)

        volName = Space$(256)
        fileSysName = Space$(256)
        rtnCode = GetVolumeInformation(strDriveLetter, volName, 256, serialNum, _
            maxLenOfFileName, fileSysFlags, fileSysName, 256)

        GetVolumeSerialNumber = Hex$(serialNum)
    End Function

    Public Function LicensedValidationCheck() As Boolean
        'Check for Unlock Key file in the FTO program file directory
        Dim fileExists As Boolean = My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ftolicensekey.txt")
        Dim HexSerialString As String
        'Allocating HDD ID for request code into a string
        HexSerialString = GetVolumeSerialNumber("C:\").PadLeft(8, "0"c)
        HDDID = HexSerialString.Substring(0, 4) + HexSerialString.Substring(4, 4)
        'A negative serial number yields a 16 digit hex string, so take the lower 8 digits
        If HDDID = "FFFFFFFF" Then
            HDDID = ""
            HDDID = HexSerialString.Substring(8, 4) + HexSerialString.Substring(12, 4)
        End If
        If fileExists = True Then
            'If a file with an Unlock code has been found, extract the unlock code and compare with the HDD ID
            Dim UnlockCodeString As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\ftolicensekey.txt")
            Dim thedata As Byte() = Nothing
            Dim theascii As String = Nothing
            Dim ReverseString As String = Nothing
            Dim cnt As Integer

            If UnlockCodeString <> Nothing Then
                thedata = License.StringToData(UnlockCodeString)
                theascii = System.Text.Encoding.ASCII.GetString(thedata)
                For cnt = 0 To theascii.Length - 1
                    ReverseString = theascii(cnt) & ReverseString
                Next
                If ReverseString = HDDID + "2B" Then
                    'Protection code has been matched. Enable "Pro" features
                    Return True
                Else
                    If MsgBox("Invalid Unlock Key. Please click on 'OK' button and re-type the Unlock Key you've been given for this software package.", MsgBoxStyle.OkCancel, "Invalid Unlock Key") <> vbCancel Then
                        KeyWindow.ShowDialog()
                        Return KeyWindow.LicensedValidationFlag
                    Else
                        Return False
                    End If
                End If
            End If
        Else
            Return False
        End If
    End Function
    Public Sub SaveUnlockCodeAsATextFile(ByVal UnlockKey As String)
        Dim fileExists As Boolean
        fileExists = My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ftolicensekey.txt")
        'If the Unlock Key already exists, delete it
        If fileExists = True Then
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\ftolicensekey.txt", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
        End If
        'Simply paste the license key into a file and save it into the FTO program files directory as ftolicensekey.txt
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\ftolicensekey.txt", UnlockKey, False)
    End Sub

    Public Function StringToData(ByVal thestring As String) As Byte()
        Dim length As Integer                 ' source length
        Dim datalength As Integer             ' data length
        Dim data() As Byte                    ' raw data
        Dim outdata() As Byte                 ' scrambled data
        Dim finaldata() As Byte               ' final return value
        Dim value As Byte                     ' temp byte value
        Dim index As Integer                  ' index counters
        Dim index2 As Integer                 ' index counters
        Dim tempval As Byte                   ' temp scrambled data value
        Dim hashcode As Integer               ' hashcode of data

        ' A string shorter than 10 characters is invalid
        If thestring.Length < 10 Then Return Nothing

        ' strip out any "-" I may have put in the serial number
        thestring = thestring.Replace("-", "")
        ' switch to uppercase
        thestring = thestring.ToUpper()

        ' calculate the data length
        ' we decode 5 bits of each base32 encoded character
        length = thestring.Length
        datalength = (length * 5 - 4) / 8

        ' create the base array
        ' Key Data (datalength - 2 bytes) + 2 bytes (hashcode)
        ReDim finaldata(datalength - 3)
        ReDim outdata(datalength - 1)
        ReDim data(datalength - 1)

        ' for each character of the incoming string, note that the data is stored backwards
        ' so we start at the end of the string

        For index = 0 To thestring.Length - 1
            ' 0-9, A-Z are permitted.  X is treated as O
            value = Asc(thestring.Chars(length - index - 1))
            If (value = Asc("X")) Then value = Asc("O")

            ' space is not permitted, tell the user
            If (value = Asc(" ")) Then
                MsgBox("The Unlock Key cannot contain space characters", MsgBoxStyle.Exclamation)
                value = Asc("O")
                Return finaldata 'Exit the entire function
            End If

            ' convert the character to their # value
            If (value >= Asc("A") And value <= Asc("Z")) Then
                value = value - Asc("A") + 10
            ElseIf (value >= Asc("0") And value <= Asc("9")) Then
                value = value - Asc("0")
            Else
                ' Other characters convert to zero
                value = 0
            End If

            'Convert to 40-bit 24-bit value
            For index2 = datalength - 1 To 1 Step -1
                'Convert:
                'd(0)...d(datalength)=32*d(0)...d(datalength)+value
                'value is a byte from 0 to 31

                tempval = (data(index2 - 1) And &HF8) / 8I
                data(index2) = ((data(index2) * 32I) And &HFFI) + tempval
            Next
            data(0) = (data(0) * 32I) And &HFFI
            data(0) += value
        Next

        outdata = unscrambleFTO(data)

        ' The last two bytes of the unscrambled key contain the hashcode
        hashcode = outdata(outdata.Length - 2) * 256I + outdata(outdata.Length - 1)

        'Is the hashed code consistent with the expected hash?
        Array.Copy(outdata, finaldata, outdata.Length - 2)
        If (hashcode <> CmDhashcode(finaldata)) Then
            For index = 0 To finaldata.Length - 1
                finaldata(index) = 0
            Next
        End If

        Return finaldata
    End Function
    Public Function unscrambleFTO(ByVal source As Byte()) As Byte()
        Return scrambleFTO(source)
    End Function

    Public Function scrambleFTO(ByVal source As Byte()) As Byte()
        Dim key() As Byte
        Dim index As Integer
        Dim finaldata() As Byte
        finaldata = New Byte() {0, 0, 0, 0, 0, 0, 0, 0, 0}
        key = finaldata

        ReDim finaldata(source.Length - 1)

        For index = 0 To source.Length - 1
            finaldata(index) = source(index) Xor key(index Mod key.Length)
        Next

        Return source

    End Function
    Private Function CmDhashcode(ByVal srcdata As Byte()) As Integer
        Dim result As Integer = 0
        Dim index As Integer

        For index = 0 To srcdata.Length - 1
            result *= 2
            result = (result Xor &H55)
            result = (result Xor srcdata(index))
            result = (result And &H7FFF)
        Next

        Return result

    End Function
End Module
