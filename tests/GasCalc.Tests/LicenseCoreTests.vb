Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Xml.Serialization
Imports pMeter.License.Core
Imports Core = pMeter.License.Core

''' <summary>
''' The licence core: request files, key verification and module states. The keys are signed with a
''' certificate the test makes itself; nothing in the product trusts it.
''' </summary>
Public Class LicenseCoreTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance makes its own temporary folder and a fresh self-signed RSA certificate
    ''' through the openssl command line; Dispose deletes the folder. A key is built by having a
    ''' License write its request file and reading that back as LicenseInformation. Modules are then
    ''' attached and the XML is signed with an enveloped signature. Verifier returns a License that
    ''' checks keys against the certificate's public part. Each test reads keys and compares the
    ''' VerificationState and the per-module LicenseState.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "gc-lic-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Certificate As X509Certificate2
    Private ReadOnly SigningKey As AsymmetricAlgorithm

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' -nodes leaves key.pem unencrypted, so the pkcs12 step can read it without a passphrase.
        ' Output files land in Folder through the process's WorkingDirectory.
        OpenSsl("req -x509 -newkey rsa:2048 -nodes -subj /CN=GasCalcTest -days 2 -keyout key.pem -out cert.pem")
        ' The export password "test" must match the one passed to X509Certificate2 on the next
        ' line.
        OpenSsl("pkcs12 -export -inkey key.pem -in cert.pem -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -passout pass:test -out cert.pfx")
        Certificate = New X509Certificate2(Path.Combine(Folder, "cert.pfx"), "test", X509KeyStorageFlags.Exportable)
        SigningKey = Certificate.PrivateKey
    End Sub

    Private Sub OpenSsl(arguments As String)
        Dim start As New ProcessStartInfo("openssl", arguments) With {.WorkingDirectory = Folder, .UseShellExecute = False, .RedirectStandardError = True}
        Using process As Process = Process.Start(start)
            ' Standard error is read to its end before waiting, so a full redirected pipe cannot
            ' keep openssl from exiting.
            process.StandardError.ReadToEnd()
            process.WaitForExit()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete removes the .pem, .pfx, .req and .lic files together.
        Directory.Delete(Folder, True)
    End Sub

    Private Function RequestOf(license As License) As LicenseInformation
        Dim file As String = Path.Combine(Folder, "license.req")
        ' The request file is deserialised as LicenseInformation, so it carries the same software
        ' and hardware sections a key needs.
        license.WriteRequestFile(file)
        Using reader As New StreamReader(file)
            Return DirectCast(New XmlSerializer(GetType(LicenseInformation)).Deserialize(reader), LicenseInformation)
        End Using
    End Function

    Private Function WriteKey(info As LicenseInformation, ParamArray modules As ModuleInformation()) As String
        ' The given modules replace whatever module list the request held.
        info.Software.Modules = New List(Of ModuleInformation)(modules)
        Dim doc As New XmlDocument()
        Using writer As New StringWriter()
            Call New XmlSerializer(GetType(LicenseInformation)).Serialize(writer, info)
            doc.LoadXml(writer.ToString())
        End Using
        Dim signed As New SignedXml(doc) With {.SigningKey = SigningKey}
        ' An empty URI signs the whole document. The enveloped transform leaves the Signature
        ' element out of the digest, so appending it afterwards does not invalidate the signature.
        Dim reference As New Reference("")
        reference.AddTransform(New XmlDsigEnvelopedSignatureTransform())
        signed.AddReference(reference)
        signed.ComputeSignature()
        ' ImportNode gives the Signature element doc as its owner, which AppendChild requires.
        doc.DocumentElement.AppendChild(doc.ImportNode(signed.GetXml(), True))
        Dim file As String = Path.Combine(Folder, "license.lic")
        ' Every key goes to the same license.lic, so each call overwrites the previous one.
        IO.File.WriteAllText(file, doc.OuterXml)
        Return file
    End Function

    Private Function Verifier() As License
        ' Exporting as X509ContentType.Cert carries only the public part, so this License can
        ' verify keys but not sign them.
        Return New License("GasCalc", "2.0.0.0") With {.VerificationCertificate = New X509Certificate2(Certificate.Export(X509ContentType.Cert))}
    End Function

    <Fact>
    Public Sub RequestFileCarriesSoftwareAndHardware()
        ' Writing a request needs no verification certificate.
        Dim request As LicenseInformation = RequestOf(New License("GasCalc", "2.0.0.0"))

        Assert.Equal("GasCalc", request.Software.Name)
        Assert.Equal("2.0.0.0", request.Software.Version)
        Assert.Equal(Environment.MachineName, request.Hardware.Identity.MachineName)
        Assert.Equal(Environment.ProcessorCount, request.Hardware.System.Processor.Count)
        Assert.Equal(Environment.OSVersion.Version.Major, request.Hardware.System.Windows.MajorVersion)
    End Sub

    <Fact>
    Public Sub KeyWithoutFileOrCertificateDoesNotVerify()
        Dim license As New License("GasCalc", "2.0.0.0")
        license.ReadKey(Path.Combine(Folder, "missing.lic"))
        Assert.Equal(Core.VerificationState.NoLicenseFileFound, license.State)

        license.ReadKey(WriteKey(RequestOf(license), New ModuleInformation With {.Name = "Combustion"}))
        ' The file exists now, but with no certificate set nothing is verified, and even the
        ' listed module reads None.
        Assert.Equal(Core.VerificationState.NoVerificationCertificateSet, license.State)
        Assert.Equal(Core.LicenseState.None, license.GetModuleLicenseState("Combustion"))
    End Sub

    <Fact>
    Public Sub SignedKeyForThisMachineGivesTheModuleStates()
        Dim license As License = Verifier()
        license.ReadKey(WriteKey(RequestOf(license),
                                 New ModuleInformation With {.Name = "Combustion"},
                                 New ModuleInformation With {.Name = "AGA8", .IsDemo = True},
                                 New ModuleInformation With {.Name = "Orifice", .Expiration = Date.Today.AddDays(-1)},
                                 New ModuleInformation With {.Name = "SGERG", .Expiration = Date.Today.AddDays(30)}))

        Assert.Equal(Core.VerificationState.Valid, license.State)
        Assert.Equal(Core.LicenseState.Valid, license.GetModuleLicenseState("Combustion"))
        Assert.Equal(Core.LicenseState.Demo, license.GetModuleLicenseState("AGA8"))
        Assert.Equal(Core.LicenseState.Expired, license.GetModuleLicenseState("Orifice"))
        ' Heater is not in the key at all, so it reads None.
        Assert.Equal(Core.LicenseState.None, license.GetModuleLicenseState("Heater"))
        Assert.Equal(Core.LicenseState.Valid, license.MaximumModuleState())
        ' The earliest expiry wins: Orifice's yesterday beats SGERG's 30 days ahead.
        Assert.Equal(Date.Today.AddDays(-1), license.MinimumModuleExpireDate())
    End Sub

    <Fact>
    Public Sub TamperedOtherSoftwareOrOtherMachineKeysAreRefused()
        Dim license As License = Verifier()
        Dim file As String = WriteKey(RequestOf(license), New ModuleInformation With {.Name = "Combustion"})
        ' Editing the text after signing breaks the digest, so the key is NOTValid.
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("Combustion", "Compressor"))
        license.ReadKey(file)
        Assert.Equal(Core.VerificationState.NOTValid, license.State)

        ' A correctly signed key requested for a different software name gives WrongKey.
        license.ReadKey(WriteKey(RequestOf(New License("OtherSoftware", "2.0.0.0")), New ModuleInformation With {.Name = "Combustion"}))
        Assert.Equal(Core.VerificationState.WrongKey, license.State)

        Dim otherMachine As LicenseInformation = RequestOf(license)
        ' The signature is genuine, but the machine name no longer matches this host, so the key
        ' is NOTValid and no module is granted.
        otherMachine.Hardware.Identity.MachineName &= "-other"
        license.ReadKey(WriteKey(otherMachine, New ModuleInformation With {.Name = "Combustion"}))
        Assert.Equal(Core.VerificationState.NOTValid, license.State)
        Assert.Equal(Core.LicenseState.None, license.GetModuleLicenseState("Combustion"))
    End Sub
End Class
