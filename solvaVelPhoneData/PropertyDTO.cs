namespace solvaVel.PhoneData;

// Summary:
//     The class that describes the property object.
public interface PropertyDTO
{
    /// <summary>
    /// Record key of this property. NdProperty keeps the device's own property ID. Label holds a
    /// numeric label and LabelText holds its text.
    /// </summary>
    int UID { get; set; }
    //
    // Summary:
    //     The original property ID on the device.
    int NdProperty { get; set; }
    //
    // Summary:
    //     Property Label.
    int Label { get; set; }
    //
    // Summary:
    //     Property Label's text.
    string LabelText { get; set; }
    //
    // Summary:
    //     Property value.
    string Value { get; set; }
}
