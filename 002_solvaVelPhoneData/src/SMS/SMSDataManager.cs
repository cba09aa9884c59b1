using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace solvaVel.PhoneData;

/// <summary>The phone's messages: it takes and gives records, and does not talk to the phone.</summary>
public class SMSDataManager
{
    public const string TimeFormat = "yyyy-MM-dd HH:mm:ss";

    public List<SMSData> Messages { get; } = new List<SMSData>();

    /// <summary>Reads records: id, flags, contact, content, time, box (Inbox when missing).</summary>
    public void Load(IEnumerable<string[]> records)
    {
        Messages.Clear();
        foreach (var r in records)
            Messages.Add(new SMSData
            {
                SMSID = int.Parse(r[(int)SMS.ESMSField.SMSID]),
                Flags = int.Parse(r[(int)SMS.ESMSField.Flags]),
                Contact = r[(int)SMS.ESMSField.Contact],
                Content = r[(int)SMS.ESMSField.Content],
                Time = DateTime.ParseExact(r[(int)SMS.ESMSField.Time], TimeFormat, CultureInfo.InvariantCulture),
                Box = r.Length > 5 ? r[5] : SMSData.Inbox
            });
    }

    public IEnumerable<string[]> ToRecords() =>
        Messages.Select(m => new[] { m.SMSID.ToString(), m.Flags.ToString(), m.Contact, m.Content,
            m.Time.ToString(TimeFormat, CultureInfo.InvariantCulture), m.Box });

    /// <summary>The messages of a box (Inbox or Sent), newest first.</summary>
    public List<SMSData> GetBox(string box) =>
        Messages.Where(m => m.Box == box).OrderByDescending(m => m.Time).ToList();

    /// <summary>The messages of a box whose number, contact name or text holds the text (any case).</summary>
    public List<SMSData> Search(string box, string text, ContactManager contacts) =>
        GetBox(box).Where(m => string.IsNullOrEmpty(text) || Has(m.Contact, text) || Has(m.Content, text)
            || Has(contacts?.GetNameByNumber(m.Contact), text)).ToList();

    public void Delete(IEnumerable<int> ids)
    {
        var set = new HashSet<int>(ids);
        Messages.RemoveAll(m => set.Contains(m.SMSID));
    }

    public void SetFlags(int id, int flags)
    {
        foreach (var m in Messages.Where(m => m.SMSID == id)) m.Flags = flags;
    }

    /// <summary>Writes all messages to a PC file, in the phone's record format (sms.txt).</summary>
    public void Backup(string file) =>
        File.WriteAllLines(file, ToRecords().Select(r => string.Join("\t", r.Select(Escape))), new UTF8Encoding(false));

    /// <summary>Adds the backup's messages that are missing (same box, number, time and text), with new ids; returns how many.</summary>
    public int Restore(string file)
    {
        var backup = new SMSDataManager();
        backup.Load(File.ReadAllLines(file, Encoding.UTF8).Where(l => l != "").Select(l => l.Split('\t').Select(Unescape).ToArray()));
        var lacking = backup.Messages.Where(b => !Messages.Any(m => m.Box == b.Box && m.Contact == b.Contact
            && m.Time == b.Time && m.Content == b.Content)).ToList();
        foreach (var m in lacking)
        {
            m.SMSID = Messages.Select(x => x.SMSID).DefaultIfEmpty(0).Max() + 1;
            Messages.Add(m);
        }
        return lacking.Count;
    }

    private static bool Has(string s, string text) => s != null && s.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0;

    // \\, \t and \n stand for a backslash, a tab and a line break, as in the phone's records.
    private static string Escape(string s) =>
        (s ?? "").Replace("\\", "\\\\").Replace("\t", "\\t").Replace("\r\n", "\\n").Replace("\n", "\\n");

    private static string Unescape(string s) =>
        Regex.Replace(s, @"\\(.)", m => m.Groups[1].Value == "t" ? "\t" : m.Groups[1].Value == "n" ? "\r\n" : m.Groups[1].Value);
}
