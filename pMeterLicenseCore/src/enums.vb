''' <summary>
''' Three enums for a license's status, a None/Any/All choice, and the result of checking a license
''' file through its signature, hardware and software.
''' </summary>
Public Enum LicenseState
    None = 0
    Expired = 1
    Demo = 2
    Valid = 3
End Enum

Public Enum Validation
    None = 0
    Any = 1
    All = 2
End Enum

Public Enum VerificationState
    NoVerificationDone = 0
    NoLicenseFileFound = 1
    NoVerificationCertificateSet = 2
    ''' <summary>
    ''' Members from here on take consecutive implicit values, so IllegalLicenceFileFormat is 3 and
    ''' Valid is 11; inserting a member renumbers those after it.
    ''' </summary>
    IllegalLicenceFileFormat
    NoSignatureInLicenceFile
    TooManySignaturesInLicenceFile
    CouldNotVerifySignature
    WrongKey
    HardwareMismatch
    SoftwareNotLicensed
    NOTValid
    Valid
End Enum
