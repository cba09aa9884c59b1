using System;

namespace solvaVel.PhoneData;

// Summary:
//     Specifies the type of spell action.
[Flags]
public enum SpellOptions
{
    //
    // Summary:
    //     Enable First Letter Query
    FirstLetterOnly = 1,
    //
    // Summary:
    //     Enable Translate Unknow Word To Interrogation Mode
    TranslateUnknowWordToInterrogation = 2,
    //
    // Summary:
    //     Enable Unicode letter retrieve
    EnableUnicodeLetter = 4
}
