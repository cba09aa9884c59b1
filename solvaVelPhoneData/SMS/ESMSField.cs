namespace solvaVel.PhoneData.SMS;

// Summary:
//     Specifies the field of the various entry types of SMS.
public enum ESMSField
{
    //
    // Summary:
    //     SMSID.
    SMSID = 0,
    //
    // Summary:
    //     Flags.
    Flags = 1,
    //
    // Summary:
    //     To or From.
    Contact = 2,
    //
    // Summary:
    //     content.
    Content = 3,
    //
    // Summary:
    //     Time of arrival
    Time = 4,
    //
    // Summary:
    //     Unknown
    Unknown = 5
}
