using System;
using System.Collections.Generic;
using System.Linq;

namespace solvaVel.PhoneData;

/// <summary>
/// The phone's contacts. A record is: id, first name, last name, then pairs of an EContactField
/// name and its number (MobileTelephoneNumber, 555-0101, ...).
/// </summary>
public class ContactManager
{
    public List<ContactDTO> Contacts { get; } = new List<ContactDTO>();

    public void Load(IEnumerable<string[]> records)
    {
        Contacts.Clear();
        foreach (var r in records)
        {
            var c = new Contact { ContactId = r[0] };
            c.Person.FirstName = r.Length > 1 ? r[1] : "";
            c.Person.LastName = r.Length > 2 ? r[2] : "";
            for (int i = 3; i + 1 < r.Length; i += 2)
            {
                Enum.TryParse(r[i], out EContactField field);
                c.PropertyList.Add(new Property { NdProperty = (int)field, LabelText = r[i], Value = r[i + 1] });
            }
            Contacts.Add(c);
        }
    }

    public IEnumerable<string[]> ToRecords() =>
        Contacts.Select(c => new[] { c.ContactId, c.Person.FirstName, c.Person.LastName }
            .Concat(c.PropertyList.SelectMany(p => new[] { ((EContactField)p.NdProperty).ToString(), p.Value })).ToArray());

    public static string GetName(ContactDTO contact) =>
        ((contact.Person.FirstName ?? "") + " " + (contact.Person.LastName ?? "")).Trim();

    /// <summary>The name of the contact that holds this number (digits compared), or null.</summary>
    public string GetNameByNumber(string number)
    {
        string digits = Digits(number);
        if (digits == "") return null;
        var contact = Contacts.FirstOrDefault(c => c.PropertyList.Any(p => Digits(p.Value) == digits));
        return contact == null ? null : GetName(contact);
    }

    /// <summary>Adds a contact with one mobile number.</summary>
    public ContactDTO AddContact(string name, string number)
    {
        int id = Contacts.Select(c => int.TryParse(c.ContactId, out int n) ? n : 0).DefaultIfEmpty(0).Max() + 1;
        var contact = new Contact { ContactId = id.ToString() };
        contact.Person.FirstName = name;
        contact.Person.LastName = "";
        contact.PropertyList.Add(new Property { NdProperty = (int)EContactField.MobileTelephoneNumber, LabelText = EContactField.MobileTelephoneNumber.ToString(), Value = number });
        Contacts.Add(contact);
        return contact;
    }

    private static string Digits(string number) => new string((number ?? "").Where(char.IsDigit).ToArray());

    private class Contact : ContactDTO
    {
        public PersonDTO Person { get; } = new Person();
        public List<PropertyDTO> PropertyList { get; } = new List<PropertyDTO>();
        public List<AddressDTO> AddressList { get; } = new List<AddressDTO>();
        public string ContactId { get; set; }
    }

    private class Person : PersonDTO
    {
        public int UID { get; set; }
        public string GroupName { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string MiddleName { get; set; }
        public string NickName { get; set; }
        public string Suffix { get; set; }
        public string Prefix { get; set; }
        public string Organization { get; set; }
        public string Department { get; set; }
        public string JobTitle { get; set; }
        public string Note { get; set; }
        public DateTime? Birthday { get; set; }
        public DateTime? CreationTime { get; set; }
        public DateTime? LastModificationTime { get; set; }
    }

    private class Property : PropertyDTO
    {
        public int UID { get; set; }
        public int NdProperty { get; set; }
        public int Label { get; set; }
        public string LabelText { get; set; }
        public string Value { get; set; }
    }
}
