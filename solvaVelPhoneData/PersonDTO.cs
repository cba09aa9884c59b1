using System;

namespace solvaVel.PhoneData;

/// <summary>
/// Name, organization and note fields of a contact. Birthday and both timestamps are nullable, so a
/// missing date stays null rather than taking a default DateTime value.
/// </summary>
public interface PersonDTO
{
    /// <summary>
    /// Record key of the person. It is kept apart from the device IDs held by properties and
    /// addresses.
    /// </summary>
    int UID { get; set; }
    //
    // Summary:
    //     The group name.
    string GroupName { get; set; }
    //
    // Summary:
    //     The first name.
    string FirstName { get; set; }
    //
    // Summary:
    //     The last name.
    string LastName { get; set; }
    //
    // Summary:
    //     The middle name.
    string MiddleName { get; set; }
    //
    // Summary:
    //     The nick name.
    string NickName { get; set; }
    //
    // Summary:
    //     The suffix.
    string Suffix { get; set; }
    //
    // Summary:
    //     The prefix.
    string Prefix { get; set; }
    //
    // Summary:
    //     The company.
    string Organization { get; set; }
    //
    // Summary:
    //     The department.
    string Department { get; set; }
    //
    // Summary:
    //     The job.
    string JobTitle { get; set; }
    //
    // Summary:
    //     The memo.
    string Note { get; set; }
    //
    // Summary:
    //     The birthday.
    DateTime? Birthday { get; set; }
    //
    // Summary:
    //     The time of the record created.
    DateTime? CreationTime { get; set; }
    //
    // Summary:
    //     The last modification time.
    DateTime? LastModificationTime { get; set; }
}
