Imports System.Xml.Serialization
Imports System.Security
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' License links a request built from this machine's hardware and software details to a signed key
''' file. Construction builds the request, WriteRequestFile exports it, and ReadKey sets State and
''' keeps the key only when the signature and all checks pass. The module queries then read either
''' the key or the time-based demo data.
''' </summary>
Public Class License
    ''' <summary>
    ''' Must be set before ReadKey; without a certificate the signature step reports
    ''' NoVerificationCertificateSet and the key is discarded.
    ''' </summary>
    Public Property VerificationCertificate As X509Certificate2
    ''' <summary>
    ''' Starts as NoVerificationDone and is changed only by ReadKey and the helpers it calls, so it
    ''' reflects the last ReadKey call.
    ''' </summary>
    Public ReadOnly Property State() As VerificationState
        Get
            Return _State
        End Get
    End Property

    Private ReadOnly _SoftwareName As String
    Private ReadOnly _SoftwareVersion As String
    Private ReadOnly _Request As LicenseInformation
    ''' <summary>
    ''' Holds the deserialized key only while it is accepted; every failing branch of ReadKey sets
    ''' it back to Nothing.
    ''' </summary>
    Private _Key As LicenseInformation
    ''' <summary>
    ''' Set by CheckForTimeBasedDemo and cleared when a non-empty key file is read. While True, the
    ''' module queries use the demo start, duration and module list instead of the key's module
    ''' list.
    ''' </summary>
    Private _IsTimeBasedDemo As Boolean
    Private _TimeBasedDemoStart As DateTime
    Private ReadOnly _TimeBasedDemoDuration As TimeSpan
    Private ReadOnly _TimeBasedDemoModules As String() = New String() {}
    Private _State As VerificationState = VerificationState.NoVerificationDone
    ''' <summary>
    ''' Shared by every Encrypt and Decrypt overload, so a key and vector passed in must have sizes
    ''' TripleDES accepts.
    ''' </summary>
    Private CryptoAlgorithm As SymmetricAlgorithm = New TripleDESCryptoServiceProvider

    Public Sub New()
        Me.New(Nothing, Nothing, TimeSpan.Zero, Nothing)
    End Sub

    Public Sub New(softwareName As String)
        Me.New(softwareName, Nothing, TimeSpan.Zero, Nothing)
    End Sub

    Public Sub New(softwareName As String, softwareVersion As String)
        Me.New(softwareName, softwareVersion, TimeSpan.Zero, Nothing)
    End Sub

    Public Sub New(softwareName As String, softwareVersion As String, demoTime As TimeSpan)
        Me.New(softwareName, softwareVersion, demoTime, Nothing)
    End Sub

    ''' <summary>
    ''' A missing name or version falls back to values of the assembly reported by
    ''' GetCallingAssembly. A missing module list becomes empty so later loops need no null check.
    ''' The request is generated last, after the fields it reads are set.
    ''' </summary>
    Public Sub New(softwareName As String, softwareVersion As String, demoTime As TimeSpan, demoModules As String())
        If softwareName Is Nothing OrElse softwareName.Trim() Is String.Empty Then
            softwareName = Reflection.Assembly.GetCallingAssembly().GetName().Name
        End If
        If softwareVersion Is Nothing OrElse softwareVersion.Trim() Is String.Empty Then
            softwareVersion = Reflection.Assembly.GetCallingAssembly().GetName().Version.ToString()
        End If
        If demoModules Is Nothing Then
            demoModules = New String() {}
        End If
        _SoftwareName = softwareName
        _SoftwareVersion = softwareVersion
        _TimeBasedDemoDuration = demoTime
        _TimeBasedDemoModules = demoModules
        ' The hardware details are gathered once here; every later ReadKey compares against this
        ' snapshot, not against the machine's state at that time.
        _Request = GenerateLicenseRequest()
    End Sub

    ''' <summary>
    ''' Combines the resolved name and version with the hardware sections returned by
    ''' InformationManager. The same object is written to the request file and compared with the
    ''' key.
    ''' </summary>
    Private Function GenerateLicenseRequest() As LicenseInformation
        Dim request As New LicenseInformation()
        request.Software.Name = _SoftwareName
        request.Software.Version = _SoftwareVersion.ToString()

        request.Hardware.Identity = InformationManager.GetIdentityInformation()
        request.Hardware.Network = InformationManager.GetNetworkInformations()
        request.Hardware.Drives = InformationManager.GetDriveInformations()
        request.Hardware.System = InformationManager.GetSystemInformation()

        Return request
    End Function

    Public Sub WriteRequestFile(filename As String)
        Dim writer As New XmlSerializer(GetType(LicenseInformation))
        ' OpenOrCreate does not truncate an existing file, so the length is cut to the written
        ' position afterwards; otherwise a shorter request would leave trailing bytes of an older,
        ' longer file.
        Using stream As New FileStream(filename, FileMode.OpenOrCreate, FileAccess.Write, FileShare.None)
            writer.Serialize(stream, _Request)
            stream.SetLength(stream.Position)
        End Using
    End Sub

    ''' <summary>
    ''' The signature is checked on the raw text before deserializing, then the name and version,
    ''' then the hardware. Each failing step sets its own State and clears _Key. For example, a key
    ''' signed for another product name gives WrongKey, while a correct key for other hardware gives
    ''' NOTValid.
    ''' </summary>
    Public Sub ReadKey(filename As String)
        If Not File.Exists(filename) Then
            _State = VerificationState.NoLicenseFileFound
            _Key = Nothing
            Return
        End If

        Dim key As String = File.ReadAllText(filename)
        ' An empty or whitespace-only file leaves _Key and State as they were unless the demo
        ' check succeeds.
        If key Is Nothing OrElse key.Trim() = String.Empty Then
            ' No signed licence file found
            ' Check for time based demo
            CheckForTimeBasedDemo()
            Return
        End If

        ' Cleared here so an earlier demo result does not override the key-based module answers.
        _IsTimeBasedDemo = False
        VerifySignature(key)
        If Not _State = VerificationState.Valid Then
            _Key = Nothing
            Return
        End If

        Dim reader As New XmlSerializer(GetType(LicenseInformation))
        Using keyReader As New StringReader(key)
            ' TryCast yields Nothing for another root type, which CheckSoftwareNameAndVersion then
            ' rejects as WrongKey.
            _Key = TryCast(reader.Deserialize(keyReader), LicenseInformation)
        End Using

        If Not CheckSoftwareNameAndVersion() Then
            _State = VerificationState.WrongKey
            _Key = Nothing
            Return
        End If

        If Not CompareLicenseInformation() Then
            _State = VerificationState.NOTValid
            _Key = Nothing
            Return
        End If

        _State = VerificationState.Valid
    End Sub

    ''' <summary>
    ''' Does nothing when no demo duration was given. The first run stores the encrypted current
    ''' time under HKCU\SOFTWARE\&lt;name&gt;, in a value named after the version; later runs read
    ''' that value back. The demo period therefore counts from the first run for that name and
    ''' version. Any failure in registry access, decryption or parsing is swallowed and leaves State
    ''' unchanged.
    ''' </summary>
    Private Sub CheckForTimeBasedDemo()
        If _TimeBasedDemoDuration = TimeSpan.Zero Then Return
        Try
            Dim startText As String = ""
            Dim appKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" & _SoftwareName, True)
            If appKey Is Nothing Then
                appKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\" & _SoftwareName)
            End If
            Dim startTimeObj As Object = appKey.GetValue(_SoftwareVersion)
            If startTimeObj Is Nothing Then
                ' Invariant culture is used for both writing and parsing, so the stored text reads
                ' back the same under any regional settings.
                startTimeObj = Encrypt(Date.Now.ToString(Globalization.CultureInfo.InvariantCulture))
                appKey.SetValue(_SoftwareVersion, startTimeObj)
            End If
            startText = startTimeObj.ToString()
            Dim decrypted As String = Decrypt(startText)
            _TimeBasedDemoStart = Date.Parse(decrypted, Globalization.CultureInfo.InvariantCulture)
            _IsTimeBasedDemo = True
            ' Valid here only means demo mode is active; whether the period has ended is checked
            ' per module in GetModuleLicenseState.
            _State = VerificationState.Valid
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets State to Valid only when the document has exactly one element named Signature, it
    ''' verifies against VerificationCertificate, and each of its references covers the whole
    ''' document. Any exception while parsing or checking maps to CouldNotVerifySignature.
    ''' </summary>
    Private Sub VerifySignature(xml As String)
        Try
            ' Check if xml-signature is ok
            If VerificationCertificate Is Nothing Then
                _State = VerificationState.NoVerificationCertificateSet
                Return
            End If

            Dim doc As New XmlDocument()
            ' With no resolver, external resources referenced by the XML are not fetched while it
            ' loads.
            doc.XmlResolver = Nothing
            doc.LoadXml(xml)
            ' Elements are matched by qualified name, so a prefixed Signature element is not
            ' counted here.
            Dim signature As XmlNodeList = doc.GetElementsByTagName("Signature")
            If signature.Count < 1 Then
                _State = VerificationState.NoSignatureInLicenceFile
                Return
            End If

            If signature.Count > 1 Then
                _State = VerificationState.TooManySignaturesInLicenceFile
                Return
            End If

            Dim signedXml As New SignedXml(doc)
            signedXml.LoadXml(DirectCast(signature(0), XmlElement))
            ' Passing True checks only the signature against the certificate's key, without
            ' validating the certificate itself.
            If Not signedXml.CheckSignature(VerificationCertificate, True) Then
                _State = VerificationState.NOTValid
                Return
            End If

            ' The signature has to cover the whole document
            For Each signedReference As Reference In signedXml.SignedInfo.References
                ' An empty URI refers to the whole containing document; any other reference would
                ' sign only part of the file while the rest still gets deserialized.
                If Not String.IsNullOrEmpty(signedReference.Uri) Then
                    _State = VerificationState.NOTValid
                    Return
                End If
            Next

            _State = VerificationState.Valid
        Catch ex As Exception
            _State = VerificationState.CouldNotVerifySignature
        End Try
    End Sub

    ''' <summary>
    ''' The one- and two-argument overloads supply a 16-byte key and an 8-byte vector, so text
    ''' encrypted through one chain decrypts only with the same key and vector.
    ''' </summary>
    Public Function Encrypt(value As String) As String
        Dim key() As Byte = New Byte(15) {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16}
        Return Encrypt(value, key)
    End Function

    Public Function Decrypt(value As String) As String
        Dim key() As Byte = New Byte(15) {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16}
        Return Decrypt(value, key)
    End Function

    Public Function Encrypt(value As String, key As Byte()) As String
        Dim vector() As Byte = New Byte(7) {1, 2, 3, 4, 5, 6, 7, 8}
        Return Encrypt(value, key, vector)
    End Function

    Public Function Decrypt(value As String, key As Byte()) As String
        Dim vector() As Byte = New Byte(7) {1, 2, 3, 4, 5, 6, 7, 8}
        Return Decrypt(value, key, vector)
    End Function

    ''' <summary>
    ''' The input bytes come from the system default encoding, and the ciphertext is returned as
    ''' Base64, the form that CheckForTimeBasedDemo stores in the registry.
    ''' </summary>
    Public Function Encrypt(value As String, key As Byte(), vector As Byte()) As String
        Dim buffer() As Byte = Text.Encoding.Default.GetBytes(value)

        Using stream As New MemoryStream
            Dim encryptor As ICryptoTransform = CryptoAlgorithm.CreateEncryptor(key, vector)
            Using cs As New CryptoStream(stream, encryptor, CryptoStreamMode.Write)
                cs.Write(buffer, 0, buffer.Length)
                ' FlushFinalBlock writes the padded last block; without it the final bytes would
                ' be missing from the stream.
                cs.FlushFinalBlock()
            End Using
            Return Convert.ToBase64String(stream.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' Reverses Encrypt: it decodes the Base64, decrypts into memory, then decodes the text with
    ''' the same default encoding. Bad Base64 or a wrong key raises an exception, which
    ''' CheckForTimeBasedDemo catches.
    ''' </summary>
    Public Function Decrypt(value As String, key As Byte(), vector As Byte()) As String
        Dim buffer() As Byte = Convert.FromBase64String(value)

        Using stream As New MemoryStream
            Dim decryptor As ICryptoTransform = CryptoAlgorithm.CreateDecryptor(key, vector)
            Using cs As New CryptoStream(stream, decryptor, CryptoStreamMode.Write)
                cs.Write(buffer, 0, buffer.Length)
                cs.FlushFinalBlock()
            End Using

            Return Text.Encoding.Default.GetString(stream.ToArray())
        End Using
    End Function

    Private Function CheckSoftwareNameAndVersion() As Boolean
        If _Request Is Nothing OrElse _Key Is Nothing Then Return False
        If Not _Request.Software.Name.ToLower().Equals(_Key.Software.Name.ToLower()) Then
            Return False
        End If
        If _Key.Software.Version IsNot Nothing Then
            If Not _Request.Software.Version.StartsWith(_Key.Software.Version) Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each hardware check passes when the key leaves that section out, so a key restricts only
    ''' what it lists. The first failing check ends the comparison.
    ''' </summary>
    Private Function CompareLicenseInformation() As Boolean
        If _Request Is Nothing OrElse _Key Is Nothing Then Return False
        If Not CheckHardwareIdentity() Then Return False
        If Not CheckHardwareNetwork() Then Return False
        If Not CheckHardwareDrives() Then Return False
        If Not CheckHardwareSystemProcessor() Then Return False
        If Not CheckHardwareSystemWindows() Then Return False
        Return True
    End Function

    Private Function CheckHardwareIdentity() As Boolean
        If _Key.Hardware.Identity Is Nothing Then Return True
        ' Match is called on the key's side with the request's side, so the key decides which
        ' fields count.
        Return _Key.Hardware.Identity.Match(_Request.Hardware.Identity)
    End Function

    ''' <summary>
    ''' Counts every matching pair of a key entry and a request entry. With Any, at least one pair
    ''' must match; with All, the pair count must equal the number of key entries; any other
    ''' validation value passes. Example: two key adapters, one of which matches one local adapter,
    ''' give a count of 1, which passes Any and fails All.
    ''' </summary>
    Private Function CheckHardwareNetwork() As Boolean
        If _Key.Hardware.Network Is Nothing OrElse _Key.Hardware.Network.Count < 1 Then Return True
        Dim matchCount As Integer = 0
        For Each requestNetwork As NetworkInformation In _Key.Hardware.Network
            For Each keyNetwork As NetworkInformation In _Request.Hardware.Network
                If requestNetwork.Match(keyNetwork) Then
                    matchCount += 1
                End If
            Next
        Next

        If _Key.Hardware.NetworkValidation = Validation.Any Then
            If matchCount = 0 Then Return False
        ElseIf _Key.Hardware.NetworkValidation = Validation.All Then
            If matchCount <> _Key.Hardware.Network.Count Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Applies the same counting and validation rules as CheckHardwareNetwork to the drive entries
    ''' and DrivesValidation.
    ''' </summary>
    Private Function CheckHardwareDrives() As Boolean
        If _Key.Hardware.Drives Is Nothing OrElse _Key.Hardware.Drives.Count < 1 Then Return True
        Dim matchCount As Integer = 0
        For Each requestDrive As DriveInformation In _Key.Hardware.Drives
            For Each keyDrive As DriveInformation In _Request.Hardware.Drives
                If requestDrive.Match(keyDrive) Then
                    matchCount += 1
                End If
            Next
        Next

        If _Key.Hardware.DrivesValidation = Validation.Any Then
            If matchCount = 0 Then Return False
        ElseIf _Key.Hardware.DrivesValidation = Validation.All Then
            If matchCount <> _Key.Hardware.Drives.Count Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Passes when the key has no system or processor section; otherwise only the processor fields
    ''' marked as specified in the key must equal the local values.
    ''' </summary>
    Private Function CheckHardwareSystemProcessor() As Boolean
        If _Key.Hardware.System Is Nothing OrElse _Key.Hardware.System.Processor Is Nothing Then Return True
        Return _Key.Hardware.System.Processor.Match(_Request.Hardware.System.Processor)
    End Function

    ''' <summary>
    ''' Applies the same rule to the Windows section.
    ''' </summary>
    Private Function CheckHardwareSystemWindows() As Boolean
        If _Key.Hardware.System Is Nothing OrElse _Key.Hardware.System.Windows Is Nothing Then Return True
        Return _Key.Hardware.System.Windows.Match(_Request.Hardware.System.Windows)
    End Function

    ''' <summary>
    ''' In demo mode only the configured demo modules count. With an empty list every name is Demo;
    ''' a listed module is Expired once now passes start plus duration; an unlisted one is None.
    ''' Otherwise the first key module whose name matches case-insensitively decides, and a missing
    ''' name or key gives None.
    ''' </summary>
    Public Function GetModuleLicenseState(moduleName As String) As LicenseState
        Dim state As LicenseState = LicenseState.None
        If _IsTimeBasedDemo Then
            If _TimeBasedDemoModules.Length = 0 Then Return LicenseState.Demo
            For Each moduleN As String In _TimeBasedDemoModules
                If moduleN.Trim().ToLower().Equals(moduleName.Trim().ToLower()) Then
                    If Date.Now > (_TimeBasedDemoStart + _TimeBasedDemoDuration) Then
                        Return LicenseState.Expired
                    End If
                    Return LicenseState.Demo
                End If
            Next
            Return LicenseState.None
        End If

        If moduleName Is Nothing OrElse _Key Is Nothing OrElse _Key.Software Is Nothing OrElse _Key.Software.Modules Is Nothing Then
            Return state
        End If

        For Each moduleInfo As ModuleInformation In _Key.Software.Modules
            If moduleName.Trim().ToLower().Equals(moduleInfo.Name.ToLower()) Then
                ' MinValue means no expiration. The comparison is against today's date, so a
                ' module whose expiration is today still counts for that day. Expiry is checked
                ' before IsDemo, so an expired demo module reports Expired.
                If moduleInfo.Expiration <> Date.MinValue AndAlso moduleInfo.Expiration < Date.Today Then
                    Return LicenseState.Expired
                ElseIf moduleInfo.IsDemo Then
                    state = LicenseState.Demo
                Else
                    state = LicenseState.Valid
                End If
                Exit For
            End If
        Next
        Return state
    End Function

    ''' <summary>
    ''' In demo mode, returns start plus duration for listed modules and Nothing for the others.
    ''' Otherwise, returns the first matching key module's expiration, which is MinValue rather than
    ''' Nothing when that module has none.
    ''' </summary>
    Public Function GetModuleExpireDate(moduleName As String) As Nullable(Of Date)
        If _IsTimeBasedDemo Then
            For Each moduleN As String In _TimeBasedDemoModules
                If moduleN.Trim().ToLower().Equals(moduleName.Trim().ToLower()) Then
                    Return _TimeBasedDemoStart + _TimeBasedDemoDuration
                End If
            Next
            Return Nothing
        End If

        If moduleName Is Nothing OrElse _Key Is Nothing OrElse _Key.Software Is Nothing OrElse _Key.Software.Modules Is Nothing Then
            Return Nothing
        End If

        For Each moduleInfo As ModuleInformation In _Key.Software.Modules
            If moduleName.Trim().ToLower().Equals(moduleInfo.Name.ToLower()) Then
                ' Converting to a short date string and back drops the time of day; the current
                ' culture is used in both directions.
                Return CType((moduleInfo.Expiration.ToShortDateString()), Date)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the highest state among the key's modules by the numeric order of LicenseState
    ''' values. Each module is judged by GetModuleLicenseState, so the demo-mode rules apply there
    ''' too.
    ''' </summary>
    Public Function MaximumModuleState() As LicenseState
        Dim state As LicenseState = LicenseState.None
        If _Key Is Nothing OrElse _Key.Software Is Nothing OrElse _Key.Software.Modules Is Nothing Then Return state

        For Each moduleInfo As ModuleInformation In _Key.Software.Modules
            Dim current As LicenseState = GetModuleLicenseState(moduleInfo.Name)
            If current > state Then
                state = current
            End If
        Next
        Return state
    End Function

    ''' <summary>
    ''' In demo mode, returns the demo end regardless of modules. Otherwise, returns the earliest
    ''' expiration among key modules that have one, or Date.MinValue when none do.
    ''' </summary>
    Public Function MinimumModuleExpireDate() As Date
        If _IsTimeBasedDemo Then
            Return _TimeBasedDemoStart + _TimeBasedDemoDuration
        End If
        Dim expireTime As New Date
        If _Key Is Nothing OrElse _Key.Software Is Nothing OrElse _Key.Software.Modules Is Nothing Then Return expireTime

        For Each moduleInfo As ModuleInformation In _Key.Software.Modules
            If Not moduleInfo.Expiration = Date.MinValue Then
                ' Nothing converts to the default Date, which equals the initial value, so the
                ' first dated module seeds the minimum. Example: expirations of none, a later date
                ' and an earlier date give the earlier date.
                If expireTime = Nothing Then
                    expireTime = moduleInfo.Expiration
                ElseIf moduleInfo.Expiration < expireTime Then
                    expireTime = moduleInfo.Expiration
                End If
            End If
        Next
        Return expireTime
    End Function
End Class
