// Summary:
//     Specifies the field of the various entry types of Symbian Contacts.
public enum ESymbianContactField
{
    //
    // Summary:
    //     No field id. Used to initialize PbkFieldId structures that do not point to a
    //     valid field.
    EPbkFieldIdNone = 0,
    //
    // Summary:
    //     Last name of person.
    EPbkFieldIdLastName = EPbkFieldIdNone + 1,
    //
    // Summary:
    //     First name of person.
    EPbkFieldIdFirstName = EPbkFieldIdLastName + 1,
    //
    // Summary:
    //     General phone number.
    EPbkFieldIdPhoneNumberGeneral = EPbkFieldIdFirstName + 1,
    //
    // Summary:
    //     Standard phone number.
    EPbkFieldIdPhoneNumberStandard = EPbkFieldIdPhoneNumberGeneral,
    //
    // Summary:
    //     Home phone number.
    EPbkFieldIdPhoneNumberHome = EPbkFieldIdPhoneNumberStandard + 1,
    //
    // Summary:
    //     Work phone number.
    EPbkFieldIdPhoneNumberWork = EPbkFieldIdPhoneNumberHome + 1,
    //
    // Summary:
    //     Mobile phone number.
    EPbkFieldIdPhoneNumberMobile = EPbkFieldIdPhoneNumberWork + 1,
    //
    // Summary:
    //     Fax number.
    EPbkFieldIdFaxNumber = EPbkFieldIdPhoneNumberMobile + 1,
    //
    // Summary:
    //     Pager number.
    EPbkFieldIdPagerNumber = EPbkFieldIdFaxNumber + 1,
    //
    // Summary:
    //     E-mail address.
    EPbkFieldIdEmailAddress = EPbkFieldIdPagerNumber + 1,
    //
    // Summary:
    //     Company postal address.
    EPbkFieldIdPostalAddress = EPbkFieldIdEmailAddress + 1,
    //
    // Summary:
    //     URL address.
    EPbkFieldIdURL = EPbkFieldIdPostalAddress + 1,
    //
    // Summary:
    //     Person’s job title.
    EPbkFieldIdJobTitle = EPbkFieldIdURL + 1,
    //
    // Summary:
    //     Person’s company name.
    EPbkFieldIdCompanyName = EPbkFieldIdJobTitle + 1,
    //
    // Summary:
    //     Person’s company address.
    EPbkFieldIdCompanyAddress = EPbkFieldIdPostalAddress,
    //
    // Summary:
    //     Extra string added to a phone number for automated dialing purposes.
    EPbkFieldIdDTMFString = EPbkFieldIdCompanyName + 2,
    //
    // Summary:
    //     Important date.
    EPbkFieldIdDate = EPbkFieldIdDTMFString + 1,
    //
    // Summary:
    //     Full plain text note.
    EPbkFieldIdNote = EPbkFieldIdDate + 1,
    //
    // Summary:
    //     Full color picture.
    EPbkFieldIdPicture = EPbkFieldIdNote + 1,
    //
    // Summary:
    //     Thumbnail quality image that has small file size.
    EPbkFieldIdThumbnailImage = EPbkFieldIdPicture + 1,
    //
    // Summary:
    //     Flag to describe if person has voice tags.
    EPbkFieldIdVoiceTagIndication = EPbkFieldIdThumbnailImage + 1,
    //
    // Summary:
    //     Flag to describe if person has a speed dial assigned to him or one of the
    //     contained fields.
    EPbkFieldIdSpeedDialIndication = EPbkFieldIdVoiceTagIndication + 1,
    //
    // Summary:
    //     Flag to describe if personal ringing tone has been assigned to one of the fields.
    EPbkFieldIdPersonalRingingToneIndication = EPbkFieldIdSpeedDialIndication + 1,
    //
    // Summary:
    //     Post office box part of the postal address.
    EPbkFieldIdPOBox = EPbkFieldIdPersonalRingingToneIndication + 1,
    //
    // Summary:
    //     Postal code part of the postal address.
    EPbkFieldIdPostalCode = EPbkFieldIdStreetAddress + 1,
    //
    // Summary:
    //     Extended part of the postal address.
    EPbkFieldIdExtendedAddress = EPbkFieldIdPOBox + 1,
    //
    // Summary:
    //     Street name part of the postal address.
    EPbkFieldIdStreetAddress = EPbkFieldIdExtendedAddress + 1,
    //
    // Summary:
    //     City part of the postal address.
    EPbkFieldIdCity = EPbkFieldIdPostalCode + 1,
    //
    // Summary:
    //     State or province part of the postal address.
    EPbkFieldIdState = EPbkFieldIdCity + 1,
    //
    // Summary:
    //     Country part of the postal address.
    EPbkFieldIdCountry = EPbkFieldIdState + 1,
    //
    // Summary:
    //     Wireless Village ID.
    EPbkFieldIdWVID = EPbkFieldIdCountry + 1,
    //
    // Summary:
    //     Second name of person.
    EPbkFieldIdSecondName = EPbkFieldIdWVID + 1,
    //
    // Summary:
    //     Video phone number.
    EPbkFieldIdPhoneNumberVideo = EPbkFieldIdSecondName + 1,
    //
    // Summary:
    //     Person’s last name in Hiragana/Katakana.
    EPbkFieldIdLastNameReading = EPbkFieldIdPhoneNumberVideo + 1,
    //
    // Summary:
    //     Person’s first name in Hiragana/Katakana.
    EPbkFieldIdFirstNameReading = EPbkFieldIdLastNameReading + 1,
    //
    // Summary:
    //     Flag to describe if person has location ID.
    EPbkFieldIdLocationIdIndication = EPbkFieldIdFirstNameReading + 1,
    //
    // Summary:
    //     Flag to describe if person has VOIP (Voice Over IP) information in contacts.
    //     (The phone number itself is in EPbkFieldIdPhoneNumberStandard).
    EPbkFieldIdVOIP = EPbkFieldIdLocationIdIndication + 1,
    //
    // Summary:
    //     Flag to describe if person has Push To Talk address assigned to him or one of
    //     the fields.
    EPbkFieldIdPushToTalk = EPbkFieldIdVOIP + 1,
    //
    // Summary:
    //     Flag to describe if person has share view address assigned to him or one of
    //     the fields.
    EPbkFieldIdShareView = EPbkFieldIdPushToTalk + 1,
    //
    // Summary:
    //     SIP address.
    EPbkFieldIdSIPID = EPbkFieldIdShareView + 1,
    //
    // Summary:
    //     flag to describe whether there is special Text associated with the current person
    EPbkFieldIdCodTextID = EPbkFieldIdSIPID + 1,
    //
    // Summary:
    //     flag to describe whether there is special ToneFieldImage associated with the
    //     current person
    EPbkFieldIdCodImageID = EPbkFieldIdCodTextID + 1,
    //
    // Summary:
    //     more customsized category of name fields
    EPbkFieldIdMiddleName = EPbkFieldIdCodImageID + 1,
    //
    // Summary:
    //     Name of assistant
    EPbkFieldIdAssistantName = EPbkFieldIdMiddleName + 1,
    //
    // Summary:
    //     Phone number of assistant
    EPbkFieldIdAssistantNumber = EPbkFieldIdAssistantName + 1,
    //
    // Summary:
    //     Anniversary date of the person
    EPbkFieldIdAnniversary = EPbkFieldIdAssistantNumber + 1,
    //
    // Summary:
    //     Persons spouse
    EPbkFieldIdSpouse = EPbkFieldIdAnniversary + 1,
    //
    // Summary:
    //     Persons children
    EPbkFieldIdChildren = EPbkFieldIdSpouse + 1,
    //
    // Summary:
    //     The person prefix
    EPbkFieldIdPrefix = EPbkFieldIdChildren + 1,
    //
    // Summary:
    //     The person suffix
    EPbkFieldIdSuffix = EPbkFieldIdPrefix + 1,
    //
    // Summary:
    //     Synchroniztion Field
    EPbkFieldIdSyncronization = EPbkFieldIdSuffix + 1,
    //
    // Summary:
    //     Department information of persons company
    EPbkFieldIdDepartment = EPbkFieldIdSyncronization + 1,
    //
    // Summary:
    //     The person carNumber
    EPbkFieldIdCarNumber = EPbkFieldIdDepartment + 1
}
