namespace solvaVel.PhoneData;

// Summary:
//     The class that describes the address property.
public interface AddressDTO
{
    /// <summary>
    /// Record key of this address. It is a separate value from NdProperty, which holds the property
    /// ID on the device. CountryCode may be null, so Country is the field to read when only the
    /// name is wanted.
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
    //     The street information.
    string Street { get; set; }
    //
    // Summary:
    //     The state information.
    string State { get; set; }
    //
    // Summary:
    //     The Zip code information.
    string Zip { get; set; }
    //
    // Summary:
    //     The city information.
    string City { get; set; }
    //
    // Summary:
    //     The 2-character ISO coutry code wich can be null.
    string CountryCode { get; set; }
    //
    // Summary:
    //     The country name.
    string Country { get; set; }
    //
    // Summary:
    //     Additional information for the address.
    string Detail { get; set; }
}
