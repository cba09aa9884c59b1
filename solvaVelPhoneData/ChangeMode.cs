namespace solvaVel.PhoneData;

// Summary:
//     Specifies all the modes about data changed.
public enum ChangeMode
{
    //
    // Summary:
    //     The data is added
    Added,
    //
    // Summary:
    //     The data is deleted.
    Deleted,
    //
    // Summary:
    //     The data is modefied.
    Modified,
    //
    // Summary:
    //     The data is unmodified.
    UnModified
}
