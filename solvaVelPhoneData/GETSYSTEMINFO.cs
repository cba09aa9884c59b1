namespace solvaVel.PhoneData;

// Summary:
//     The property needed be get.
public enum GETSYSTEMINFO
{
    //
    // Summary:
    //     Windows CE 2.0 The platform identifier. For more information, see VER_PLATFORM_WIN32_CE.Windows
    //     CE .NET 4.2 and later. The system returns 8 as the platform identifier, whether
    //     the hardware uses a 32-bit or a 64-bit processor.
    PlatformId = 0,
    //
    // Summary:
    //     Windows CE 2.0 The major version number of the operating system.
    MajorVersion = 1,
    //
    // Summary:
    //     Windows CE 2.0 The minor version number of the operating system.
    MinorVersion = 2,
    //
    // Summary:
    //     Windows CE 3.0 Additional version information of the operating system.
    Param = 3,
    //
    // Summary:
    //     SPI_GETACLINESTATUS:External power status.
    ACLineStatus = 10,
    //
    // Summary:
    //     SPI_GETBATTERYFLAG:Battery charge status.
    BatteryFlag = 11,
    //
    // Summary:
    //     SPI_GETBATTERYLIFEPERCENT:Approximate fraction of full battery charge remaining.
    BatteryLifePercent = 12,
    //
    // Summary:
    //     SPI_GETBATTERYLIFETIME:Approximate number of seconds of battery life remaining.
    BatteryLifeTime = 13,
    //
    // Summary:
    //     SPI_GETBATTERYFULLLIFETIME:Approximate number of seconds of battery life when
    //     at full charge.
    BatteryFullLifeTime = 14,
    //
    // Summary:
    //     SPI_GETPHYSMEMORYSTATS:The total amount of main memory (the total amount that
    //     is physically available minus pages permanently allocated by the system).
    TotalPhys = 21,
    //
    // Summary:
    //     SPI_GETPHYSMEMORYSTATS:The amount of main memory available, in bytes.
    AvailPhys = 22,
    //
    // Summary:
    //     The size of the maximum single block of memory available to the store. (Release
    //     Candidate 1.)
    StoreSize = 23,
    //
    // Summary:
    //     System and program storage memory, in bytes. (Release Candidate 1.)
    FreeSize = 24,
    //
    // Summary:
    //     The size of the maximum single block of memory available to storage cards.
    CardSize = 25,
    //
    // Summary:
    //     The amount of memory storage available on storage cards.
    CardFreeSize = 26,
    //
    // Summary:
    //     SPI_GETARBITRARYMETRICS:Current X resolution of the screen in pixels.
    CXScreen = 31,
    //
    // Summary:
    //     SPI_GETARBITRARYMETRICS:Current Y resolution of the screen in pixels.
    CYScreen = 32,
    //
    // Summary:
    //     SPI_GETARBITRARYMETRICS:Height of the shell window's caption bar in pixels.
    //     Height of system menu bars in pixels.
    CYShell = 34,
    //
    // Summary:
    //     SPI_GETARBITRARYMETRICS:Height, in pixels, of the system menu bar.
    CYMenu = 36
}
