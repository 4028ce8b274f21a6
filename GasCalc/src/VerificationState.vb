<System.Runtime.InteropServices.Guid("C9008235-EAB4-49D6-9700-4CCFC6B4DFA5")>
<System.Runtime.InteropServices.ComVisible(True)>
Public Enum VerificationState
    ''' <summary>
    ''' Values count up from 0 in this order; COM clients see the numbers, so only append.
    ''' </summary>
    NoVerificationDone
    NoLicenseFileFound
    NoVerificationCertificateSet
    IllegalLicenceFileFormat
    NoSignatureInLicenceFile
    TooManySignaturesInLicenceFile
    CouldNotVerifySignature
    WrongKey
    HardwareMismatch
    SoftwareNotLicensed
    NOTValid
    Valid
    ''' <summary>
    ''' A valid key without an expiry date is loaded.
    ''' </summary>
    NoDateTest
End Enum
