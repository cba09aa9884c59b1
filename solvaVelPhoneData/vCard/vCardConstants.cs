namespace solvaVel.PhoneData.vCard;

// Summary:
//     Describes the RFC 2426 'type' parameter values for a phone number.
public enum PhoneNumberType_enum
{
    //
    // Summary:
    //     phone number type was not specified.
    NotSpecified = 0,
    //
    // Summary:
    //     This is the preferred phone number.
    Preferred = 1,
    //
    // Summary:
    //     Home phone number. The phone number to be used at a residence.
    Home = 2,
    //
    // Summary:
    //     Extends notion of phone number for telephony to include messaging.
    Msg = 4,
    //
    // Summary:
    //     Work phone number. The number to be used at a place of employment.
    Work = 8,
    //
    // Summary:
    //     Voice phone number. The telephony number or extension.
    Voice = 16,
    //
    // Summary:
    //     FAX phone number, the FAX number or extension.
    Fax = 32,
    //
    // Summary:
    //     Cellular phone number. This is the same as the RFC 2426 Mobile type.
    Cellular = 64,
    //
    // Summary:
    //     Video conferencing phone number. The extension or number used for video conferencing.
    Video = 128,
    //
    // Summary:
    //     Pager phone number. The phone number or extension of the pager service.
    Pager = 256,
    //
    // Summary:
    //     Bulletin Board Service phone number. Contains phone number for modem-based
    //     bulletin board service.
    BBS = 512,
    //
    // Summary:
    //     Modem phone number. Contains phone number for a modem attached to this device.
    Modem = 1024,
    //
    // Summary:
    //     Car phone number. This number for use in a vehicle.
    Car = 2048,
    //
    // Summary:
    //     ISDN phone number. Contains phone number for ISDN service.
    ISDN = 4096,
    //
    // Summary:
    //     Personal Communications Services. Contains phone number for the PCS service.
    PCS = 8192
}
//
// Summary:
//     Describes the RFC 2426 type parameter values for an e-mail address.
public enum EmailAddressType_enum
{
    //
    // Summary:
    //     E-mail address type was not specified.
    NotSpecified = 0,
    //
    // Summary:
    //     This is the preferred e-mail address.
    Preferred = 1,
    //
    // Summary:
    //     Internet address for SMTP. This is an internet standard
    //     mail address.
    Internet = 2,
    //
    // Summary:
    //     X400 mail address. This conforms to a telecommunications standard.
    X400 = 4
}
//
// Summary:
//     Describes the RFC 2426 'type' parameter values for a delivery address.
public enum DeliveryAddressType_enum
{
    //
    // Summary:
    //     delivery address type was not specified.
    NotSpecified = 0,
    //
    // Summary:
    //     This is the preferred delivery address.
    Preferred = 1,
    //
    // Summary:
    //     Domestic delivery address. An internal delivery address.
    Domestic = 2,
    //
    // Summary:
    //     International delivery address. An external delivery address.
    Ineternational = 4,
    //
    // Summary:
    //     Postal delivery address. More than just the typical letter.
    Postal = 8,
    //
    // Summary:
    //     Parcel delivery address. A package delivery address.
    Parcel = 16,
    //
    // Summary:
    //     Home delivery address. The delivery address while at home.
    Home = 32,
    //
    // Summary:
    //     Work delivery address. The delivery address while at work.
    Work = 64
}
