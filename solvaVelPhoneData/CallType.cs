namespace solvaVel.PhoneData;

// Summary:
//     Specifies the type of calls.
public enum CallType
{
    //
    // Summary:
    //     The type of all calls.
    All,
    //
    // Summary:
    //     The type of calls that are outgoing and successful.
    CallOut,
    //
    // Summary:
    //     The type of calls that are outgoing and unsuccessful.
    CallOutFail,
    //
    // Summary:
    //     The type of calls that are incoming and successful.
    CallIn,
    //
    // Summary:
    //     The type of calls that are incomeing and unsuccessful.
    CallInFail
}
