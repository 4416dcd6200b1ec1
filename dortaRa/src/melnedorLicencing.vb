Imports System.Management
Imports System.Security.Cryptography
Imports System.Text


Public Class melnedorLicencing
    ''' <summary>
    ''' Selects between two hashing schemes in GetHash, GetPCHash, GetPCID and GetKey; a key is
    ''' checked against whichever scheme is active when GetKey runs, so this must be set first.
    ''' </summary>
    Private Shared _oldHash As Boolean = False
    Public Shared Property OldHash() As Boolean
        Get
            Return _oldHash
        End Get
        Set(ByVal value As Boolean)
            _oldHash = value
        End Set
    End Property

    ''' <summary>
    ''' Joined into each key string unless OldHash is set; left unset it is 0.
    ''' </summary>
    Public Shared Property MajorVersion() As Integer
    ''' <summary>
    ''' Limits the expiry or relicense message box to one showing per process.
    ''' </summary>
    Private Shared bRelicenseMessage As Boolean = False
    ''' <summary>
    ''' Compares a module's key with the key computed for this machine and expiry, storing key, type
    ''' and expiry on a match and a placeholder key on a mismatch. With no Key given, all three come
    ''' from the settings store instead of the arguments.
    ''' </summary>
    Public Shared Function Freischaltung(ByVal ModulName As String, Optional ByVal Key As String = "", Optional ByVal sLicenseType As String = "", Optional ByVal sExpiryDate As String = "", Optional ByVal sLicFileDate As String = "") As Boolean

        Dim RegData As Boolean = False
        If Key = "" Then
            Key = GetSetting("SelraDor", "Licences", ModulName, "")
            sLicenseType = GetSetting("SelraDor", "Licences", "LicenseType", "")
            sExpiryDate = GetSetting("SelraDor", "Licences", "ExpiryDate", "")
            RegData = True
        End If

        If RegData Then
            ' Once OldHash is true this guard never clears it; a stored Normal licence without an
            ' expiry switches to the old scheme, so the GetKey call below hashes that way.
            If Not _oldHash Then
                If sExpiryDate = "" And sLicenseType = "Normal" Then
                    melnedorLicencing.OldHash = True
                Else
                    melnedorLicencing.OldHash = False
                End If
            End If

            If sExpiryDate <> "" Then
                Dim CheckDate As Date
                Dim TargetDate As Date
                Dim iDay As Integer
                Dim iMonth As Integer
                Dim iYear As Integer
                Dim iCount As Integer

                TargetDate = New Date(Year(Now), Month(Now), DateAndTime.Day(Now))
                ' The expiry is read as day.month.year; fewer than three parts or a non-numeric
                ' part throws, with no handler here.
                iDay = (Split(sExpiryDate, ".")(0))
                iMonth = (Split(sExpiryDate, ".")(1))
                iYear = (Split(sExpiryDate, ".")(2))
                CheckDate = New Date(iYear, iMonth, iDay)

                ' Days from today until expiry: five days away gives 5 and a relicense warning
                ' showing 5, while 0 (expiring today) or less counts as expired.
                iCount = DateDiff(DateInterval.Day, TargetDate, CheckDate)

                If iCount < 1 Then
                    If Not bRelicenseMessage Then MsgBox(My.Resources.sLicenceExpiredMessage, MsgBoxStyle.Exclamation)
                    ' Key "x" forces the comparison below to fail, since GetKey always returns
                    ' dash-separated groups; the cleared expiry is what the failing branch then
                    ' stores.
                    Key = "x"
                    sExpiryDate = ""
                    bRelicenseMessage = True

                ElseIf iCount < 10 Then
                    If Not bRelicenseMessage Then MsgBox(String.Format(My.Resources.sLicenceRelicenseMessage, iCount), MsgBoxStyle.Exclamation, "Lizenz")
                    bRelicenseMessage = True
                End If
            End If
        Else
            ' A passed Normal licence without an expiry is rejected at once, leaving the stored
            ' settings untouched.
            If sExpiryDate = "" And sLicenseType = "Normal" Then
                Return False
            End If

            If Not sExpiryDate = "" Then
                Dim CheckDate As Date
                Dim TargetDate As Date
                Dim iDay As Integer
                Dim iMonth As Integer
                Dim iYear As Integer
                Dim iCount As Integer

                TargetDate = New Date(Year(Now), Month(Now), DateAndTime.Day(Now))
                iDay = (Split(sExpiryDate, ".")(0))
                iMonth = (Split(sExpiryDate, ".")(1))
                iYear = (Split(sExpiryDate, ".")(2))
                CheckDate = New Date(iYear, iMonth, iDay)

                iCount = DateDiff(DateInterval.Day, TargetDate, CheckDate)

                If iCount < 1 Then
                    If Not bRelicenseMessage Then MsgBox(My.Resources.sLicenceExpiredMessage, MsgBoxStyle.Exclamation)
                    bRelicenseMessage = True
                    ' Unlike the stored-settings path, the expiry is kept here, so the failing
                    ' branch below still saves it.
                    Key = "x"
                ElseIf iCount < 10 Then
                    If Not bRelicenseMessage Then MsgBox(String.Format(My.Resources.sLicenceRelicenseMessage, iCount), MsgBoxStyle.Exclamation, "Lizenz")
                    bRelicenseMessage = True
                End If
            End If
        End If

        ' Both paths meet here; the expected key is recomputed from the current PC hash,
        ' MajorVersion and OldHash.
        If Key = GetKey(ModulName, sExpiryDate) Then
            SaveSetting("SelraDor", "Licences", ModulName, Key)
            SaveSetting("SelraDor", "Licences", "LicenseType", sLicenseType)
            SaveSetting("SelraDor", "Licences", "ExpiryDate", sExpiryDate)
            Return True
        Else
            ' The placeholder contains no hex digits, so later calls without a Key also fail the
            ' comparison.
            SaveSetting("SelraDor", "Licences", ModulName, "XXXX-XXXX-XXXX-XXXX")
            SaveSetting("SelraDor", "Licences", "LicenseType", "")
            SaveSetting("SelraDor", "Licences", "ExpiryDate", sExpiryDate)
            Return False
        End If
    End Function
    Public Shared Function GetVersionType() As String
        Return GetSetting("SelraDor", "Licences", "LicenseType", "")
    End Function
    Public Shared Function GetExpiryDate() As String
        Return GetSetting("SelraDor", "Licences", "ExpiryDate", "")
    End Function
    ''' <summary>
    ''' Returns the machine fingerprint, four groups of four hex digits joined by dashes, from which
    ''' GetKey builds keys.
    ''' </summary>
    Public Shared Function GetControlCode() As String
        Return melnedorLicencing.GetPCHash
    End Function

    ''' <summary>
    ''' pcHash needs at least four dash-separated parts, as GetPCHash returns. Each part is joined
    ''' with module, version and expiry into s1 to s4, and each key group takes four hex digits from
    ''' the hash of a different pair: s1+s3, s2+s3, s2+s4, s1+s4.
    ''' </summary>
    Public Shared Function GetKey(ByVal ModulName As String, ByVal ExpiryDate As String, Optional ByVal pcHash As String = "") As String
        If pcHash = "" Then pcHash = melnedorLicencing.GetPCHash
        Dim sMajorVersion As String = If(_oldHash, "", melnedorLicencing.MajorVersion.ToString())
        Dim s1 As String = Split(pcHash, "-")(0) & ModulName & sMajorVersion & ExpiryDate
        Dim s2 As String = Split(pcHash, "-")(1) & ModulName & sMajorVersion & ExpiryDate
        Dim s3 As String = Split(pcHash, "-")(2) & ModulName & sMajorVersion & ExpiryDate
        Dim s4 As String = Split(pcHash, "-")(3) & ModulName & sMajorVersion & ExpiryDate

        Dim p1 As String = Left(Hex(melnedorLicencing.GetHash((s1 & s3).ToString)), 4)
        Dim p2 As String = Right(Hex(melnedorLicencing.GetHash((s2 & s3).ToString)), 4)
        Dim p3 As String = Left(Hex(melnedorLicencing.GetHash((s2 & s4).ToString)), 4)
        Dim p4 As String = Right(Hex(melnedorLicencing.GetHash((s1 & s4).ToString)), 4)
        Return p1 & "-" & p2 & "-" & p3 & "-" & p4
    End Function

    ''' <summary>
    ''' Pads on the right, not the left: 1A becomes 1A000000, so any UInt32 gives exactly eight
    ''' characters.
    ''' </summary>
    Public Shared Function Hex(ByVal I As UInt32) As String
        Dim s As String = Conversion.Hex(I)
        While s.Length < 8
            s &= "0"
        End While
        Return s
    End Function

    ''' <summary>
    ''' Sorts the caller's list in place so the code does not depend on name order; the names are
    ''' appended to the PC hash and hashed.
    ''' </summary>
    Public Shared Function GetDisconnectCode(ByVal Names As List(Of String), Optional ByVal PCHash As String = "") As String
        Dim ret As String = ""
        If PCHash = "" Then PCHash = melnedorLicencing.GetPCHash
        ret = PCHash
        Names.Sort()
        For Each sName In Names
            ret &= sName
        Next

        Dim code As String = Hex(GetHash(ret))
        ' Each four-digit half is rehashed with String.GetHashCode; a positive result can give
        ' fewer than eight hex digits, and then the Left and Right groups below overlap.
        Dim s3 As String = Conversion.Hex(CInt(Left(code, 4).GetHashCode))
        Dim s4 As String = Conversion.Hex(CInt(Right(code, 4).GetHashCode))
        Dim p1 As String = Left(s3, 4)
        Dim p2 As String = Right(s3, 4)
        Dim p3 As String = Left(s4, 4)
        Dim p4 As String = Right(s4, 4)
        Return String.Format("{0}-{1}-{2}-{3}", p1, p2, p3, p4)
    End Function

    Public Shared Function GetNextRelicensingDate(Optional ByVal fromDate As String = "now") As String
        ' ActualMonth ends up holding the year and ActualYear the month, and the Target pair
        ' likewise.
        Dim ActualMonth, ActualYear, TargetMonth, TargetYear As Integer

        If fromDate = "now" Then
            ActualMonth = Now.Year
            ActualYear = Now.Month
        Else
            ' fromDate is read as day.month.year; the day part is ignored.
            ActualMonth = fromDate.Split(".")(2)
            ActualYear = fromDate.Split(".")(1)

        End If

        ' Picks the next of months 2, 6 and 10 strictly after the current month: month 2 gives 6,
        ' month 7 gives 10, and months 10 to 12 roll to month 2 of the following year.
        If ActualYear < 2 Then
            TargetMonth = ActualMonth
            TargetYear = 2
        ElseIf ActualYear < 6 Then
            TargetMonth = ActualMonth
            TargetYear = 6
        ElseIf ActualYear < 10 Then
            TargetMonth = ActualMonth
            TargetYear = 10
        Else
            TargetMonth = ActualMonth + 1
            TargetYear = 2
        End If

        ' Formatted as 01.MM.YYYY, the same day.month.year order Freischaltung parses.
        Return String.Format("01.{0}.{1}", TargetYear.ToString("00"), TargetMonth.ToString("0000"))
    End Function

    Private Shared Function GetHash(ByVal sIn As String) As UInt32
        Dim ret As UInt32
        If Not _oldHash Then
            Dim asciiData() As Byte
            Dim mySHA256 As SHA256Managed
            Dim HashData() As Byte
            Dim HashDataString As String = ""

            mySHA256 = New SHA256Managed
            asciiData = System.Text.Encoding.UTF8.GetBytes(sIn)
            HashData = mySHA256.ComputeHash(asciiData)
            For Each b As Byte In HashData
                HashDataString &= b.ToString("x2")
            Next

            Dim myMD5 As MD5CryptoServiceProvider
            Dim HashDataMD5() As Byte
            Dim HashDataStringMD5 As String = ""
            Dim myUint32 As UInt32

            myMD5 = New MD5CryptoServiceProvider()
            ' The result is the last four bytes of the MD5 digest of the UTF-8 input, read
            ' big-endian from their hex text.
            HashDataMD5 = myMD5.ComputeHash(asciiData)
            For Each b As Byte In HashDataMD5
                HashDataStringMD5 &= b.ToString("x2")
            Next
            If UInt32.TryParse(Strings.Right(HashDataStringMD5, 8), System.Globalization.NumberStyles.HexNumber, Nothing, myUint32) Then
                ret = myUint32
            Else
                Debugger.Break()
            End If
        Else
            Dim ret1 As UInt32
            Dim i As Integer
            Dim c As Char

            ' Old scheme: the Asc codes of all characters are summed into a seed.
            For i = 0 To sIn.Length - 1
                c = sIn.Substring(i, 1)
                ret1 += Asc(c)
            Next
            ret = 0
            Dim ii As Int32
            ' Rnd(-1) followed by Randomize with a number resets the generator so a given seed
            ' always yields the same sequence; each of the 32 bits is set when Rnd returns 0.5 or
            ' more.
            Rnd(-1)
            Randomize(ret1)
            For ii = 0 To 31
                ret += 2 ^ ii * Int(Rnd() + 0.5)
            Next
        End If
        Return ret
    End Function
    Private Shared Function GetPCHash() As String
        Dim sHash As String = ""
        ' Eight hex digits from the system drive size; the new scheme appends eight more from size
        ' plus computer name, so s2 comes from that second hash, while under the old scheme s1 and
        ' s2 both come from the first.
        sHash &= melnedorLicencing.Hex(melnedorLicencing.GetHash(My.Computer.FileSystem.GetDriveInfo(Environ("SYSTEMDRIVE")).TotalSize.ToString()))
        If Not _oldHash Then sHash &= melnedorLicencing.Hex(melnedorLicencing.GetHash(My.Computer.FileSystem.GetDriveInfo(Environ("SYSTEMDRIVE")).TotalSize.ToString() & My.Computer.Name))
        Dim s1 As String = Left(sHash, 4)
        Dim s2 As String = Right(sHash, 4)

        ' The last two groups come from the hardware ID of disk index 0, and the whole is
        ' upper-cased.
        sHash = "" & melnedorLicencing.Hex(melnedorLicencing.GetHash(melnedorLicencing.GetPCID(0).ToString))

        Dim s3 As String = Left(sHash, 4)
        Dim s4 As String = Right(sHash, 4)

        Return UCase(s1 & "-" & s2 & "-" & s3 & "-" & s4)
    End Function
    ''' <summary>
    ''' Separate caches per scheme, so switching OldHash never returns an ID built the other way; an
    ''' empty ID is queried again on each call.
    ''' </summary>
    Private Shared _newPCID As String = ""
    Private Shared _oldPCID As String = ""
    Private Shared Function GetPCID(HDD_idx As Integer) As String
        Dim ret As String = ""
        If Not _oldHash Then
            If Not _newPCID = "" Then
                Return _newPCID
            End If
            Try
                Dim searcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
                ' New scheme: the disk signature, every processor ID and the computer name are
                ' concatenated; a failed WMI query is swallowed and only leaves its part out.
                For Each wmi_HD As ManagementObject In searcher.Get()
                    If wmi_HD("Index") = HDD_idx Then
                        If wmi_HD("Signature") IsNot Nothing Then
                            ret &= wmi_HD("Signature").ToString()
                        Else
                            ret &= ""
                        End If
                    End If
                Next
            Catch ex As Exception
            End Try
            Try
                Dim searcher = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
                For Each wmi_CPU As ManagementObject In searcher.Get()
                    ret &= wmi_CPU("ProcessorID").ToString()
                Next
            Catch ex As Exception
            End Try
            If Not melnedorLicencing.OldHash Then
                ret &= My.Computer.Name
            End If
            _newPCID = ret
        Else
            If Not _oldPCID = "" Then
                Return _oldPCID
            End If
            Try
                Dim searcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
                For Each wmi_HD As ManagementObject In searcher.Get()
                    ' Old scheme: only the disk signature, or if that is empty, a processor ID;
                    ' with several processors the last one wins, and any error yields an empty
                    ' string.
                    If wmi_HD("Index") = HDD_idx Then
                        If wmi_HD("Signature") IsNot Nothing Then
                            ret = wmi_HD("Signature").ToString()
                        Else
                            ret = ""
                        End If
                    End If
                Next
            Catch ex As Exception
                ret = ""
            End Try
            Try
                If ret = "" Then
                    Dim searcher = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
                    For Each wmi_CPU As ManagementObject In searcher.Get()
                        ret = wmi_CPU("ProcessorID").ToString()
                    Next
                End If
            Catch ex As Exception
                ret = ""
            End Try
            _oldPCID = ret
        End If
        Return ret
    End Function
End Class

''' <summary>
''' Data holders pairing a license type and expiry date with a list of per-application licence
''' codes.
''' </summary>
Public Class LicenceDocument
    Public Property LicenseType As String
    Public Property ExpiryDate As String
    Public Property Licences As New List(Of Licence)
End Class
Public Class Licence
    Public Property Application As String
    Public Property LicenceCode As String
End Class
