/*
 * Bundles one contact's person details, value properties and addresses under a string id.
 */
using System.Collections.Generic;

namespace solvaVel.PhoneData;

public interface ContactDTO
{
    PersonDTO Person { get; }
    List<PropertyDTO> PropertyList { get; }
    List<AddressDTO> AddressList { get; }
    string ContactId { get; set; }
}
