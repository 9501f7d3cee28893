''' <summary>
''' Decides whether the program is licensed by comparing an unlock key stored beside the executable
''' with an ID built from the C: volume serial number. LicencedValidationCheck sets HDDID, then
''' reads the key file and decodes it through StringToData, which unpacks 5-bit characters into
''' bytes, passes them through unscrambleFTO and verifies a trailing KeyHashCode checksum. The
''' decoded bytes are read as ASCII and reversed before the comparison. If the file is absent or the
''' key fails, the KeyWindow dialog is shown and its flag becomes the result.
''' SaveUnlockCodeAsATextFile writes the file that this check reads.
''' </summary>
Module Licence
    Public HDDID As String
    Public RegKey As String
    Public KeyRegistryLocator As Microsoft.Win32.RegistryKey

    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByVal lpMaximumComponentLength As Integer, ByVal lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    ''' <summary>
    ''' Asks kernel32 for the volume's serial number, supplying 256-character buffers for the name
    ''' outputs, and returns that serial as hexadecimal text.
    ''' </summary>
    Function GetVolumeSerialNumber(Optional ByVal strDriveLetter As String = "C:\") As String
        Dim lngSerNum As Long
        Dim lngRtnCode As Long
        Dim lngMaxComponentLength As Integer
        Dim lngFileSystemFlags As Integer
        Dim lngVolNameSize As Integer
        Dim lngMaxFileName As Integer
        Dim strDummy1 As String
        Dim strDummy2 As String

        strDummy1 = Space(256)
        strDummy2 = Space(256)
        lngVolNameSize = 256
        lngMaxFileName = 256

        lngRtnCode = GetVolumeInformation(strDriveLetter, strDummy1, lngVolNameSize, lngSerNum, lngMaxComponentLength, lngFileSystemFlags, strDummy2, lngMaxFileName)

        ' Hex drops leading zeros, so the length of this text varies with the serial.
        GetVolumeSerialNumber = Hex(lngSerNum)

    End Function

    Public Function LicencedValidationCheck() As Boolean

        Dim FileCheck As Boolean = My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ftolicencekey.txt")

        ' Uses hex digits 0–3 and 4–7. Substring(4, 4) throws when the hex text is shorter than
        ' eight characters.
        HDDID = (GetVolumeSerialNumber.Substring(0, 4) & GetVolumeSerialNumber("C:\").Substring(4, 4))

        If FileCheck = True Then
            Dim UnlockKey As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\ftolicencekey.txt")
            ' VB treats Nothing as equal to an empty string, so an empty key file skips this block
            ' and falls through to Return False.
            If UnlockKey <> Nothing Then
                Dim DispDat As Byte() = StringToData(UnlockKey)
                Dim MachineID As String = System.Text.Encoding.ASCII.GetString(DispDat)
                Dim ReverseChar As String = Nothing
                ' Prepends each character, so the decoded text is compared in reverse order.
                For i As Integer = 0 To (MachineID.Length - 1)
                    ReverseChar = MachineID(i) & ReverseChar
                Next
                If ReverseChar = (HDDID & "2B") Then
                    Return True
                Else
                    ' OK opens KeyWindow modally, and the dialog's LicensedValidationFlag becomes
                    ' the result. Cancel returns False.
                    If MsgBox("Invalid Unlock Key. Please click on 'OK' button and re-type the Unlock Key you've been given for this software package.", MsgBoxStyle.OkCancel, "Invalid Unlock Key") = vbOK Then
                        KeyWindow.ShowDialog()
                        Return KeyWindow.LicensedValidationFlag
                    Else
                        Return False
                    End If
                End If
            End If
        Else
            If MsgBox("Please provide the Unlock Key if applicable or contact Contoso Ltd to obtain the licence.", MsgBoxStyle.OkOnly, "Licence required") = vbOK Then
                KeyWindow.ShowDialog()
                Return KeyWindow.LicensedValidationFlag
            Else
                Return False
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Replaces any existing key file, so the next LicencedValidationCheck reads this key.
    ''' </summary>
    Public Sub SaveUnlockCodeAsATextFile(ByVal UnlockKey As String)
        Dim FileCheck As Boolean = My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ftolicencekey.txt")
        If FileCheck = True Then
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\ftolicencekey.txt", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
        End If
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\ftolicencekey.txt", UnlockKey, False)
    End Sub

    Public Function StringToData(thestring As String) As Byte()
        ' Dashes are ignored and lowercase is folded, so "ab-cd" decodes the same as "ABCD".
        thestring = thestring.Replace("-", "")
        thestring = thestring.ToUpper()

        Dim ls As Integer = thestring.Length
        ' Each character carries 5 bits. For example, 20 characters give (100-4)/8 = 12 bytes: 10
        ' payload bytes plus 2 checksum bytes.
        Dim numbytes As Integer = CInt((ls * 5 - 4) / 8)
        Dim result(numbytes - 3) As Byte
        Dim result2(numbytes - 1) As Byte
        Dim accu(numbytes - 1) As Byte
        Dim chv As Byte
        Dim i, j As Integer
        Dim carry As Byte
        For i = 0 To thestring.Length - 1
            ' Reads from the last character backwards. Digits map to 0–9, letters from A map to 10
            ' upward, and X is read as O.
            chv = Asc(thestring(ls - i - 1))
            If chv = 88 Then
                chv = 79
            End If
            If (chv > 64) Then
                chv = chv - 55 'this includes the offset so "A" becomes 10
            Else
                chv = chv - 48
            End If
            ' Shifts the little-endian accumulator left by 5 bits: the top 5 bits of each lower
            ' byte carry into the bottom of the next byte.
            For j = numbytes - 1 To 1 Step -1
                carry = (accu(j - 1) And &HF8) \ 8
                accu(j) = ((accu(j) * 32) And 255) + carry
            Next
            accu(0) = (accu(0) * 32) And 255
            accu(0) = accu(0) + chv
        Next
        result2 = unscrambleFTO(accu)
        ' The last two bytes hold a big-endian checksum over the preceding payload bytes.
        Dim vererg As Integer = result2(result2.Length - 2) * 256 + result2(result2.Length - 1)
        System.Array.Copy(result2, result, result2.Length - 2)
        ' On a checksum mismatch, every byte is zeroed, so the ASCII text can never equal HDDID &
        ' "2B".
        If vererg <> KeyHashCode(result) Then
            For j = 0 To (result.Length - 1)
                result(j) = 0
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' An XOR transform is its own inverse, so unscrambling reuses the scramble routine.
    ''' </summary>
    Public Function unscrambleFTO(ByVal source() As Byte) As Byte()
        Return scrambleFTO(source)
    End Function
    Public Function scrambleFTO(ByVal source() As Byte) As Byte()
        Dim num(8) As Byte
        num(0) = 0
        num(1) = 0
        num(2) = 0
        num(3) = 0
        num(4) = 0
        num(5) = 0
        num(6) = 0
        num(7) = 0
        num(8) = 0
        Dim key As Byte() = num
        Dim result(source.Length - 1) As Byte
        Dim i As Integer
        For i = 0 To source.Length - 1
            result(i) = CType(CType(source(i), System.Int32) Xor CType(key(i Mod key.Length), System.Int32), Byte)
        Next
        Return source
    End Function

    ''' <summary>
    ''' Per byte: double, XOR 0x55, XOR the byte, keep 15 bits. For example, {1, 0} gives 0x54 after
    ''' the first byte and then 0xFD.
    ''' </summary>
    Private Function KeyHashCode(ByVal srcdata() As Byte) As Integer
        Dim hash As Integer = 0
        Dim i As Integer
        For i = 0 To srcdata.Length - 1
            hash = hash * 2
            hash = hash Xor &H55
            hash = hash Xor srcdata(i)
            hash = hash And &H7FFF
        Next
        Return hash
    End Function

End Module
