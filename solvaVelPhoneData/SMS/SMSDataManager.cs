using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace solvaVel.PhoneData;

/// <summary>The phone's messages: it takes and gives records, and does not talk to the phone.</summary>
public class SMSDataManager
{
    const string TimeFormat = "yyyy-MM-dd HH:mm:ss";

    public List<SMSData> Messages { get; } = new List<SMSData>();

    /// <summary>Reads records: id, flags, contact, content, time, box (Inbox when missing).</summary>
    public void Load(IEnumerable<string[]> records)
    {
        Messages.Clear();
        foreach (var r in records)
            Messages.Add(new SMSData { SMSID = int.Parse(r[0]), Flags = int.Parse(r[1]), Contact = r[2], Content = r[3],
                Time = DateTime.ParseExact(r[4], TimeFormat, CultureInfo.InvariantCulture), Box = r.Length > 5 ? r[5] : SMSData.Inbox });
    }

    public IEnumerable<string[]> ToRecords() =>
        Messages.Select(m => new[] { m.SMSID + "", m.Flags + "", m.Contact, m.Content, m.Time.ToString(TimeFormat, CultureInfo.InvariantCulture), m.Box });

    /// <summary>The messages of a box, newest first.</summary>
    public List<SMSData> GetBox(string box) => Messages.Where(m => m.Box == box).OrderByDescending(m => m.Time).ToList();

    /// <summary>The messages of a box whose number, contact name or text holds the text (any case).</summary>
    public List<SMSData> Search(string box, string text, ContactManager contacts) =>
        GetBox(box).Where(m => new[] { m.Contact, m.Content, contacts.GetNameByNumber(m.Contact) }
            .Any(s => s != null && s.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0)).ToList();

    public void Delete(IEnumerable<int> ids) => Messages.RemoveAll(m => ids.Contains(m.SMSID));

    public void SetFlags(int id, int flags) => Messages.ForEach(m => { if (m.SMSID == id) m.Flags = flags; });

    /// <summary>Writes all messages to a PC file as records, \\, \t and \n standing for a backslash, tab and line break.</summary>
    public void Backup(string file) => File.WriteAllLines(file, ToRecords().Select(r => string.Join("\t",
        r.Select(s => s.Replace("\\", "\\\\").Replace("\t", "\\t").Replace("\r\n", "\\n").Replace("\n", "\\n")))));

    /// <summary>Adds the backup's messages that are missing (same box, number, time and text), with new ids.</summary>
    public void Restore(string file)
    {
        var backup = new SMSDataManager();
        backup.Load(File.ReadAllLines(file).Where(l => l != "").Select(l => l.Split('\t')
            .Select(s => Regex.Replace(s, @"\\(.)", m => m.Value == "\\t" ? "\t" : m.Value == "\\n" ? "\r\n" : m.Groups[1].Value)).ToArray()));
        foreach (var b in backup.Messages.Where(b => !Messages.Any(m => m.Box == b.Box && m.Contact == b.Contact && m.Time == b.Time && m.Content == b.Content)).ToList())
        {
            b.SMSID = Messages.Select(x => x.SMSID).DefaultIfEmpty(0).Max() + 1;
            Messages.Add(b);
        }
    }
}
