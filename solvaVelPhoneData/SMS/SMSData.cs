using System;

namespace solvaVel.PhoneData;

/// <summary>
/// One message: the fields as ESMSField names them, and the box it is in.
/// A record is: id, flags, contact, content, time (yyyy-MM-dd HH:mm:ss), box.
/// </summary>
public class SMSData
{
    public const string Inbox = "Inbox";
    public const string SentBox = "Sent";

    public int SMSID { get; set; }
    public int Flags { get; set; }
    public string Contact { get; set; }
    public string Content { get; set; }
    public DateTime Time { get; set; }
    public string Box { get; set; } = Inbox;
}

public delegate void GetSMSbyIDCallBack(SMSData sms);

public delegate void NotifyOperationSuccCallbackfunction();
