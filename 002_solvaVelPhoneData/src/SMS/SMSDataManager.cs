using System.Collections.Generic;

namespace solvaVel.PhoneData;

/// <summary>The phone's messages: it takes and gives records, and does not talk to the phone.</summary>
public class SMSDataManager
{
}
