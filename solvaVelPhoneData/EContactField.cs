using System;

namespace solvaVel.PhoneData;

// Summary:
//     Valid field names as they appear on device.
[Flags]
public enum EContactField
{
    //
    // Summary:
    //     All field names.
    OID = 0,
    //
    // Summary:
    //     The first name field.
    FirstName = 1,
    //
    // Summary:
    //     The middle name field.
    MiddleName = 2,
    //
    // Summary:
    //     The last name field.
    LastName = 3,
    //
    // Summary:
    //     The suffix field.
    Suffix = 4,
    //
    // Summary:
    //     The title field.
    Title = 6,
    //
    // Summary:
    //     The file as field.
    FileAs = 7,
    //
    // Summary:
    //     The company field.
    CompanyName = 10,
    //
    // Summary:
    //     The department field.
    Department = 12,
    //
    // Summary:
    //     The job title field.
    JobTitle = 13,
    //
    // Summary:
    //     The mobile phone field.
    MobileTelephoneNumber = 14,
    //
    // Summary:
    //     The business phone field.
    BusinessTelephoneNumber = 15,
    //
    // Summary:
    //     The second business phone field.
    Business2TelephoneNumber = 16,
    //
    // Summary:
    //     The home phone field.
    HomeTelephoneNumber = 17,
    //
    // Summary:
    //     The second home phone field.
    Home2TelephoneNumber = 18,
    //
    // Summary:
    //     The business fax field.
    BusinessFaxNumber = 19,
    //
    // Summary:
    //     The home fax field.
    HomeFaxNumber = 21,
    //
    // Summary:
    //     The car phone field.
    CarTelephoneNumber = 22,
    //
    // Summary:
    //     The first IM Address field.
    IM1Address = 23,
    //
    // Summary:
    //     The second IM Address field.
    IM2Address = 24,
    //
    // Summary:
    //     The third IM Address field.
    IM3Address = 25,
    //
    // Summary:
    //     The first e-mail address field.
    Email1Address = 26,
    //
    // Summary:
    //     The second e-mail address field.
    Email2Address = 27,
    //
    // Summary:
    //     The third e-mail address field.
    Email3Address = 28,
    //
    // Summary:
    //     The pager field.
    PagerNumber = 29,
    //
    // Summary:
    //     The assistant phone field.
    AssistantTelephoneNumber = 31,
    //
    // Summary:
    //     The radio phone field.
    RadioTelephoneNumber = 35,
    //
    // Summary:
    //     The office location field.
    OfficeLocation = 36,
    //
    // Summary:
    //     The home street field.
    HomeAddressStreet = 39,
    //
    // Summary:
    //     The home city field.
    HomeAddressCity = 40,
    //
    // Summary:
    //     The home state field.
    HomeAddressState = 41,
    //
    // Summary:
    //     The home post code field.
    HomeAddressPostalCode = 42,
    //
    // Summary:
    //     The home country field.
    HomeAddressCountry = 43,
    //
    // Summary:
    //     The other address street field.
    OtherAddressStreet = 46,
    //
    // Summary:
    //     The other address city field.
    OtherAddressCity = 47,
    //
    // Summary:
    //     The other address state field.
    OtherAddressState = 48,
    //
    // Summary:
    //     The other post code field.
    OtherAddressPostalCode = 49,
    //
    // Summary:
    //     The business address street field.
    BusinessAddressStreet = 52,
    //
    // Summary:
    //     The business address city field.
    BusinessAddressCity = 53,
    //
    // Summary:
    //     The business address state field.
    BusinessAddressState = 54,
    //
    // Summary:
    //     The business address post code field.
    BusinessAddressPostalCode = 55,
    //
    // Summary:
    //     The business address country field.
    BusinessAddressCountry = 56,
    //
    // Summary:
    //     The children field.
    Children = 57,
    //
    // Summary:
    //     The spouse field.
    Spouse = 58,
    //
    // Summary:
    //     The assistant name field.
    AssistantName = 59,
    //
    // Summary:
    //     The birthday field.
    Birthday = 60,
    //
    // Summary:
    //     The anniversary field.
    Anniversary = 61,
    //
    // Summary:
    //     The categories field.
    Categories = 62,
    //
    // Summary:
    //     The web field.
    WebPage = 63,
    //
    // Summary:
    //     The memo field.
    ContactBody = 70,
    //
    // Summary:
    //     The picture field.
    Picture = 100,
    //
    // Summary:
    //     The unknown field.
    Unknown = 101
}
