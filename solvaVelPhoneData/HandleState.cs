namespace solvaVel.PhoneData;

// Summary:
//     Handle state during the process about sync.
public enum HandleState
{
    //
    // Summary:
    //     Reading info from contacts
    Reading,
    //
    // Summary:
    //     Saveing contacts to local database.
    Saveing,
    //
    // Summary:
    //     Done.
    Ready
}
