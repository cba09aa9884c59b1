namespace solvaVel.PhoneData;

// Summary:
//     Specifies the field of the various entry types of SIM.
public enum ESIMField
{
    //
    // Summary:
    //     SIMID.
    SIMID = 0,
    //
    // Summary:
    //     SIM name field.
    SIMName = 1,
    //
    // Summary:
    //     SIM address field.
    SIMAddress = 2,
    //
    // Summary:
    //     unknown.
    Unknown = 3
}
