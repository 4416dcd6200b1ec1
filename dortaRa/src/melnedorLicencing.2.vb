Imports System.Management

Public Class melnedorLicencing
    ''' <summary>
    ''' Checks a key against codes built from this machine, the module name and the expiry text.
    ''' With no key given, it reads the stored key, licence type and expiry from the saved settings.
    ''' A match saves them back and returns True; a mismatch overwrites the module's stored key with
    ''' a fixed placeholder and returns False.
    ''' </summary>
    Public Shared Function Freischaltung(ByVal ModulName As String, Optional ByVal Key As String = "", Optional ByVal sLicenseType As String = "", Optional sExpiryDate As String = "") As Boolean
        If Key = "" Then
            Key = GetSetting("SelraDor", "Licences", ModulName, "")
            sLicenseType = GetSetting("SelraDor", "Licences", "LicenseType", "")
            sExpiryDate = GetSetting("SelraDor", "Licences", "ExpiryDate", "")
            ' Normal licences carry no expiry, so the date is blanked before it goes into the
            ' codes below.
            If sLicenseType = "Normal" Then sExpiryDate = ""
        End If

        Dim sControlcode As String
        Dim sControlcode1 As String
        Dim sControlcode2 As String
        Dim sControlcode3 As String
        Dim sControlcode4 As String
        Dim sKey1 As String
        Dim sKey2 As String
        Dim sKey3 As String
        Dim sKey4 As String

        ' Check Expiry Date
        If sLicenseType = "Student" Then
            ' Ablaufdatum vorhanden
            Dim aktuellesDatum As New Date(Now.Year, Now.Month, Now.Day)
            Dim expiryDatum As Date

            ' date format is dd.mm.yyyy
            Dim iDay As Integer = CInt(Split(sExpiryDate, ".")(0))
            Dim iMonth As Integer = CInt(Split(sExpiryDate, ".")(1))
            Dim iYear As Integer = CInt(Split(sExpiryDate, ".")(2))
            expiryDatum = New Date(iYear, iMonth, iDay)

            If DateDiff(DateInterval.Day, aktuellesDatum, expiryDatum) < 0 Then
                ' abgelaufen
                MsgBox(My.Resources.sLicenceExpiredMessage, MsgBoxStyle.Exclamation)
                ' Replacing the module name changes every control code below, so an expired
                ' student key can no longer match.
                ModulName = "xx"
            End If
        End If

        sControlcode = GetPCHash()
        ' Each of the four dash-separated machine blocks gets the module name and expiry appended,
        ' which ties the key to all three.
        sControlcode1 = Split(sControlcode, "-")(0) & ModulName & sExpiryDate
        sControlcode2 = Split(sControlcode, "-")(1) & ModulName & sExpiryDate
        sControlcode3 = Split(sControlcode, "-")(2) & ModulName & sExpiryDate
        sControlcode4 = Split(sControlcode, "-")(3) & ModulName & sExpiryDate

        ' Hier werden die vier Codeblöcke gemacht
        ' einer aus sK1 und sK3
        ' einer aus sK1 und sK4
        ' einer aus sK2 und sK3
        ' einer aus sK2 und sK4
        sKey1 = Left(Hex(GetHash(CStr(sControlcode1 & sControlcode3))), 4)
        ' Each key block is four characters cut from an eight-character hex hash of two control
        ' codes, so the expected key has the shape AAAA-BBBB-CCCC-DDDD.
        sKey2 = Right(Hex(GetHash(CStr(sControlcode2 & sControlcode3))), 4)
        sKey3 = Left(Hex(GetHash(CStr(sControlcode2 & sControlcode4))), 4)
        sKey4 = Right(Hex(GetHash(CStr(sControlcode1 & sControlcode4))), 4)

        If Key = sKey1 & "-" & sKey2 & "-" & sKey3 & "-" & sKey4 Then
            SaveSetting("SelraDor", "Licences", ModulName, Key)
            SaveSetting("SelraDor", "Licences", "LicenseType", sLicenseType)
            SaveSetting("SelraDor", "Licences", "ExpiryDate", sExpiryDate)
            Return True
        Else
            SaveSetting("SelraDor", "Licences", ModulName, "XXXX-XXXX-XXXX-XXXX")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the value last saved by Freischaltung, or empty if none is stored.
    ''' </summary>
    Public Shared Function GetVersionType() As String
        Return GetSetting("SelraDor", "Licences", "LicenseType", "")
    End Function

    Public Shared Function GetExpiryDate() As String
        Return GetSetting("SelraDor", "Licences", "ExpiryDate", "")
    End Function

    ''' <summary>
    ''' Public wrapper around the private machine-code builder.
    ''' </summary>
    Public Shared Function GetControlCode() As String
        'Mus als Methode zur Verfügung stehen
        Return GetPCHash()
    End Function

    ''' <summary>
    ''' Pads on the right with zeros to eight characters, so 171 (hex AB) gives "AB000000". Inside
    ''' this class, it shadows Conversion.Hex for every unqualified Hex call.
    ''' </summary>
    Public Shared Function Hex(ByVal I As UInteger) As String
        Hex = Conversion.Hex(I)
        Do While Hex.Length < 8
            Hex = Hex & "0"
        Loop
    End Function

    ''' <summary>
    ''' Sums the input's character codes, seeds the VB random generator with that sum, and builds 32
    ''' bits from 32 rounded Rnd draws. Only the sum matters, so "ab" and "ba" hash alike.
    ''' </summary>
    Private Shared Function GetHash(ByVal sIn As String) As UInteger
        Dim l As Integer
        Dim lTemp As UInteger
        Dim lResult As UInteger
        Dim iChar As Char
        Dim i As Integer

        l = sIn.Length - 1

        For i = 0 To l
            iChar = CChar(sIn.Substring(i, 1))
            lTemp = lTemp + CUInt(Asc(iChar))
        Next

        lResult = 0
        ' Rnd(-1) resets the generator, so Randomize with the same seed reproduces the same
        ' sequence on every call.
        Rnd(-1)
        Randomize(lTemp)
        For l = 0 To 31
            ' Int(Rnd() + 0.5) is 0 or 1 and decides whether bit l is set.
            lResult = lResult + CUInt(2 ^ (l) * (Int(Rnd() + 0.5)))
        Next

        Return lResult
    End Function

    ''' <summary>
    ''' Builds four four-character blocks: two from the hash of the system drive's total size, and
    ''' two from the hash of GetHDDSerial(0).
    ''' </summary>
    Private Shared Function GetPCHash() As String
        'Hardwareconfiguration ermitteln
        'Gibt einen 19-stelligen String
        'mit dem Klarcode im Format: 1234-5678-9012-3456 aus
        ' die ersten beiden Blöcke sind unabhängig von der Festplatte, da sie aus der Laufwerksgröße ermittelt werden
        Dim sFestplatte As String
        Dim sFP1 As String
        Dim sFP2 As String
        Dim sKartentr As String
        Dim sKT1 As String
        Dim sKT2 As String

        Dim sOut As String = ""
        sFestplatte = ""
        sFestplatte = sFestplatte & Hex(GetHash(My.Computer.FileSystem.GetDriveInfo(Environ("SYSTEMDRIVE")).TotalSize.ToString))
        sFP1 = Left(sFestplatte, 4)
        sFP2 = Right(sFestplatte, 4)

        sKartentr = ""
        sKartentr = sKartentr & Hex(GetHash(GetHDDSerial(0).ToString))
        sKT1 = Left(sKartentr, 4)
        sKT2 = Right(sKartentr, 4)

        sOut = sFP1 & "-" & sFP2 & "-" & sKT1 & "-" & sKT2

        Return UCase(sOut)
    End Function

    ' get HDD serial number
    Private Shared Function GetHDDSerial(ByVal HDD_idx As Integer) As String
        Dim sWmiQuery As String
        Dim ObjectSearcher As System.Management.ManagementObjectSearcher
        Dim line As System.Management.ManagementObject
        Dim sHDDSerial As String = ""
        Try
            sWmiQuery = "SELECT * FROM Win32_DiskDrive"
            ObjectSearcher = New ManagementObjectSearcher(sWmiQuery)
            For Each line In ObjectSearcher.Get
                If line("Index") = HDD_idx Then
                    sHDDSerial = line("Signature").ToString
                End If
            Next
        Catch e As Exception
            sHDDSerial = ""
        End Try

        Try
            If sHDDSerial = "" Then
                sWmiQuery = "SELECT * FROM Win32_Processor"
                ObjectSearcher = New ManagementObjectSearcher(sWmiQuery)
                For Each line In ObjectSearcher.Get
                    ' Only the first processor's ID is kept.
                    If sHDDSerial = "" Then sHDDSerial = line("ProcessorID").ToString
                Next
            End If
        Catch ex As Exception
            sHDDSerial = ""
        End Try

        Return sHDDSerial
    End Function
End Class
