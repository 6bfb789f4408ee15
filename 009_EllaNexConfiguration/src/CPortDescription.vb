''' <summary>
''' Turns a module number and a port number into readable labels for display. Each private table is
''' a 256-entry string array indexed by port, where entry i begins with i as two uppercase hex
''' digits, followed by " - " and a name when the port has one. PortDescription gathers these tables
''' by module number 0 to 15. ModuleDescription holds the module names at the same positions, so a
''' full lookup is PortDescription(m)(p) alongside ModuleDescription(m). All state is Shared, built
''' once by field initializers, and shared by every caller.
''' </summary>
Public Class CPortDescription
    ''' <summary>
    ''' Module slots with no named ports use this table: all 256 entries are just the hex code of
    ''' their own index, so entry &amp;H3C is "3C". PortDescription refers to this one array object
    ''' at positions 1, 7, 8 and 15, because arrays are reference types. A write through any of
    ''' those positions, such as PortDescription(7)(0) = "x", changes the label seen for all four
    ''' modules. Treat it as read-only. Position 8 is named "08 - Configuration" in
    ''' ModuleDescription, yet its ports still show only bare hex codes from this table.
    ''' </summary>
    Private Shared ReservedModule() As String = {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "0A", "0B", "0C", "0D", "0E", "0F", _
                                                 "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "1A", "1B", "1C", "1D", "1E", "1F", _
                                                 "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "2A", "2B", "2C", "2D", "2E", "2F", _
                                                 "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "3A", "3B", "3C", "3D", "3E", "3F", _
                                                 "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "4A", "4B", "4C", "4D", "4E", "4F", _
                                                 "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "5A", "5B", "5C", "5D", "5E", "5F", _
                                                 "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                                 "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                                 "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                                 "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                                 "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                                 "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                                 "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                                 "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                                 "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                                 "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 0 labels. The hex prefix of each entry must match its index, because callers index by
    ''' port number and the prefix is the only visible port code. For example,
    ''' PortDescription(0)(&amp;H21) gives "21 - firmware build". Names sit in small clusters: 00–02
    ''' for hardware and boot, 08–0A for component types, 20–21 for firmware, and 30–33 for
    ''' checksums and features. Every other slot is the bare hex code. When renaming a port, edit
    ''' the text after " - " in place and never insert or remove an entry, since that would shift
    ''' every later label onto the wrong port.
    ''' </summary>
    Private Shared TerminalModule() As String = {"00 - hardware version", "01 - hardware revision", "02 - boot version", "03", "04", "05", "06", "07", _
                                                  "08 - GPS module type", "09 - GPRS module type", "0A - I/O chip type", "0B", "0C", "0D", "0E", "0F", _
                                                  "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "1A", "1B", "1C", "1D", "1E", "1F", _
                                                  "20 - firmware version", "21 - firmware build", "22", "23", "24", "25", "26", "27", "28", "29", "2A", "2B", "2C", "2D", "2E", "2F", _
                                                  "30 - RAM checksum", "31 - flash checksum", "32 - ROM checksum", "33 - features enabled", "34", "35", "36", "37", "38", "39", "3A", "3B", "3C", "3D", "3E", "3F", _
                                                  "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "4A", "4B", "4C", "4D", "4E", "4F", _
                                                  "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "5A", "5B", "5C", "5D", "5E", "5F", _
                                                  "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                                  "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                                  "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                                  "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                                  "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                                  "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                                  "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                                  "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                                  "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                                  "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 2 labels. Alarm numbers in the names are decimal, while prefixes are hex, so "0A -
    ''' alarm 10" is correct. Alarm numbering is split into two runs. Alarms 0–15 sit at ports
    ''' 00–0F, and alarms 16–63 sit at ports 30–5F, so alarm n of 16 or more is at port n +
    ''' &amp;H20. For example, alarm 40 → 40 + 32 = 72 = &amp;H48, which holds "48 - alarm 40".
    ''' Ports 20–23 between the runs are disable and enable controls. Ports 10–1F and 60–FF carry no
    ''' name.
    ''' </summary>
    Private Shared AlarmModule() As String = {"00 - alarm 0", "01 - alarm 1", "02 - alarm 2", "03 - alarm 3", "04 - alarm 4", "05 - alarm 5", "06 - alarm 6", "07 - alarm 7", _
                                               "08 - alarm 8", "09 - alarm 9", "0A - alarm 10", "0B - alarm 11", "0C - alarm 12", "0D - alarm 13", "0E - alarm 14", "0F - alarm 15", _
                                               "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "1A", "1B", "1C", "1D", "1E", "1F", _
                                               "20 - alarms disable", "21 - alarms enable", "22 - alarms disable2", "23 - alarms enable2", "24", "25", "26", "27", "28", "29", "2A", "2B", "2C", "2D", "2E", "2F", _
                                               "30 - alarm 16", "31 - alarm 17", "32 - alarm 18", "33 - alarm 19", "34 - alarm 20", "35 - alarm 21", "36 - alarm 22", "37 - alarm 23", _
                                               "38 - alarm 24", "39 - alarm 25", "3A - alarm 26", "3B - alarm 27", "3C - alarm 28", "3D - alarm 29", "3E - alarm 30", "3F - alarm 31", _
                                               "40 - alarm 32", "41 - alarm 33", "42 - alarm 34", "43 - alarm 35", "44 - alarm 36", "45 - alarm 37", "46 - alarm 38", "47 - alarm 39", _
                                               "48 - alarm 40", "49 - alarm 41", "4A - alarm 42", "4B - alarm 43", "4C - alarm 44", "4D - alarm 45", "4E - alarm 46", "4F - alarm 47", _
                                               "50 - alarm 48", "51 - alarm 49", "52 - alarm 50", "53 - alarm 51", "54 - alarm 52", "55 - alarm 53", "56 - alarm 54", "57 - alarm 55", _
                                               "58 - alarm 56", "59 - alarm 57", "5A - alarm 58", "5B - alarm 59", "5C - alarm 60", "5D - alarm 61", "5E - alarm 62", "5F - alarm 63", _
                                               "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                               "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                               "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                               "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                               "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                               "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                               "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                               "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                               "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                               "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 3 labels. Timers follow the same split as the alarm table. Timers 0–15 are at 00–0F
    ''' and timers 16–63 at 30–5F, so timer 63 → 63 + 32 = 95 = &amp;H5F. Clock and date ports fill
    ''' 10–1F. Schedules 0–7 are at 20–27 and their overrides at 70–77, so schedule k and its
    ''' override differ by &amp;H50: schedule 3 is 23 and its override is 73. Local-time, DST and
    ''' holiday ports occupy 80–8D. Other ports in 60–64 cover seconds counters and weekday, and
    ''' gaps like 2A, 2B and 67–6F stay bare.
    ''' </summary>
    Private Shared TimerModule() As String = {"00 - timer 0", "01 - timer 1", "02 - timer 2", "03 - timer 3", "04 - timer 4", "05 - timer 5", "06 - timer 6", "07 - timer 7", _
                                               "08 - timer 8", "09 - timer 9", "0A - timer 10", "0B - timer 11", "0C - timer 12", "0D - timer 13", "0E - timer 14", "0F - timer 15", _
                                               "10 - time of day", "11 - date & time", "12 - hours", "13 - minutes", "14 - seconds", "15 - year", "16 - month", "17 - day", _
                                               "18 - timers stop", "19 - timers start", "1A - clock delta", "1B - time available", "1C - timers stop2", "1D - timers start2", "1E - uptime secs", "1F - sync next frame nb", _
                                               "20 - schedule 0", "21 - schedule 1", "22 - schedule 2", "23 - schedule 3", "24 - schedule 4", "25 - schedule 5", "26 - schedule 6", "27 - schedule 7", _
                                               "28 - active schedule", "29 - LP schedule", "2A", "2B", "2C - sync schedule 1", "2D - sync schedule 2", "2E - sync schedule all", "2F - sync next frame", _
                                               "30 - timer 16", "31 - timer 17", "32 - timer 18", "33 - timer 19", "34 - timer 20", "35 - timer 21", "36 - timer 22", "37 - timer 23", _
                                               "38 - timer 24", "39 - timer 25", "3A - timer 26", "3B - timer 27", "3C - timer 28", "3D - timer 29", "3E - timer 30", "3F - timer 31", _
                                               "40 - timer 32", "41 - timer 33", "42 - timer 34", "43 - timer 35", "44 - timer 36", "45 - timer 37", "46 - timer 38", "47 - timer 39", _
                                               "48 - timer 40", "49 - timer 41", "4A - timer 42", "4B - timer 43", "4C - timer 44", "4D - timer 45", "4E - timer 46", "4F - timer 47", _
                                               "50 - timer 48", "51 - timer 49", "52 - timer 50", "53 - timer 51", "54 - timer 52", "55 - timer 53", "56 - timer 54", "57 - timer 55", _
                                               "58 - timer 56", "59 - timer 57", "5A - timer 58", "5B - timer 59", "5C - timer 60", "5D - timer 61", "5E - timer 62", "5F - timer 63", _
                                               "60 - secs counter 0", "61 - secs counter 1", "62 - secs counter 2", "63 - secs counter 3", "64 - day of week", "65 - SCS status", "66 - all schedule status", "67", _
                                               "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                               "70 - schedule 0 override", "71 - schedule 1 override", "72 - schedule 2 override", "73 - schedule 3 override", "74 - schedule 4 override", "75 - schedule 5 override", "76 - schedule 6 override", "77 - schedule 7 override", _
                                               "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                               "80 - curfew indication", "81 - local time", "82 - local day-of-week", "83 - DST active", "84 - DST start minutes", "85 - DST end minutes", "86", "87", _
                                               "88 - holiday checksum", "89 - holiday count", "8A - holiday update month", "8B - holiday update day", "8C - local time hour", "8D - local time minues", "8E", "8F", _
                                               "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                               "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                               "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                               "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                               "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                               "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                               "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 4 labels. Named ports are scattered between 06 and 69, and every entry from 6A to FF
    ''' is a bare hex code. Radio queue and transmitter ports are near the start, channel and signal
    ''' status sit in 1E–2E, and cellular modem and network details are grouped in 30–4D. Antenna
    ''' measurement is at 57–58, and the ACST block at 60–65 is followed by SIM PIN ports 66–67. The
    ''' three "Tx slots stat" entries at 2A, 2B and 2C differ only in the time window named after
    ''' the comma. Any code that parses labels should expect commas inside a name.
    ''' </summary>
    Private Shared AirModule() As String = {"00", "01", "02", "03", "04", "05", "06 - Tx queue", "07 - transmitter", _
                                            "08", "09", "0A", "0B", "0C", "0D", "0E - Rx queue count", "0F - Tx queue count", _
                                            "10 - TC control", "11 - receiver", "12 - poll message pending", "13", "14", "15 - send poll report", "16", "17", _
                                            "18", "19", "1A", "1B", "1C", "1D", "1E - current BB channel nb", "1F - current TC nb", _
                                            "20 - TC level", "21 - TC quality", "22 - obstruction", "23 - AORS state", "24 - switch confirmed", "25", "26 - antenna", "27 - AROS blockage status", _
                                            "28 - TC beam", "29 - satellite", "2A - Tx slots stat, 2.5s", "2B - Tx slots stat, 5s", "2C - Tx slots stat, 10s", "2D - acquisition count", "2E - region switch count", "2F", _
                                            "30 - IMEI", "31 - IMSI", "32 - GTM session", "33 - GTM error", "34", "35 - GPRS level", "36 - GPRS quality", "37 - GPRS level dB", _
                                            "38 - GPRS BER", "39 - GPRS temp", "3A - GPRS voltage", "3B - GPRS mV", "3C - GPRS modem rev", "3D - GSM phone #", "3E - GSM registration", "3F", _
                                            "40", "41", "42", "43 - GSM cell ID", "44 - GSM LAC", "45 - GSM MCC", "46 - GSM MNC", "47", _
                                            "48", "49", "4A", "4B", "4C", "4D - GPRS jamming", "4E", "4F", _
                                            "50", "51", "52", "53", "54", "55", "56", "57 - antenna cut detect", _
                                            "58 - antenna measured mV", "59", "5A", "5B", "5C", "5D", "5E", "5F", _
                                            "60 - ACST BB channel", "61 - ACST LES ID", "62 - ACST BB UW", "63 - ACST BB version", "64 - ACST timestamp", "65 - ACST checksum", "66 - send PIN1 to SIM", "67 - send PIN2 to SIM", _
                                            "68 - GPRS roaming", "69 - raw SNR reports", "6A", "6B", "6C", "6D", "6E", "6F", _
                                            "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                            "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                            "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                            "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                            "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                            "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                            "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                            "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                            "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 5 labels. Many values come in plain and "*100" forms two ports apart. For example,
    ''' latitude is at 10 and latitude*100 at 12, saved lat at 20 and 22, lat from saved at 30 and
    ''' 32, and lat from ref at 40 and 42. The numbered "distance from saved" ports run from 37 (1)
    ''' to 3E (8), so index n is at &amp;H36 + n; n = 8 gives &amp;H3E. NMEA-derived values fill
    ''' 49–5A. Jamming indicators are at 62–65, and motion statistics run from 66 to 70, the last
    ''' named port here.
    ''' </summary>
    Private Shared GPSModule() As String = {"00 - raw data", "01 - save fix", "02 - validity", "03 - fix age", "04 - power", "05 - hardware type", "06 - software version", "07 - satellites used", _
                                            "08 - time", "09 - date", "0A", "0B", "0C", "0D", "0E", "0F", _
                                            "10 - latitude", "11 - longitude", "12 - latitude*100", "13 - longitude*100", "14 - altitude", "15 - speed", "16 - heading", "17 - speed*100", _
                                            "18", "19", "1A - latitude2D*100", "1B - longitude2D*100", "1C - diag data 1", "1D - diag data 2", "1E - fix status", "1F", _
                                            "20 - saved lat", "21 - saved lng", "22 - saved lat*100", "23 - saved lng*100", "24 - saved altitude", "25", "26", "27", _
                                            "28", "29", "2A", "2B", "2C", "2D", "2E", "2F", _
                                            "30 - lat from saved", "31 - lng from saved", "32 - lat from saved*100", "33 - lng from saved*100", "34 - altitude from saved", "35 - distance from saved", "36 - dst from saved & save", "37 - distance from saved1", _
                                            "38 - distance from saved2", "39 - distance from saved3", "3A - distance from saved4", "3B - distance from saved5", "3C - distance from saved6", "3D - distance from saved7", "3E - distance from saved8", "3F", _
                                            "40 - lat from ref", "41 - lng from ref", "42 - lat from ref*100", "43 - lng from ref*100", "44 - altitude from ref", "45 - distance from ref", "46 - saved heading", "47 - heading from saved", _
                                            "48 - abs head from saved", "49 - NMEA heading*100", "4A - GLONASS satellites", "4B", "4C", "4D", "4E", "4F", _
                                            "50 - NMEA messages", "51 - NMEA satellites", "52 - NMEA latitude", "53 - NMEA longitude", "54 - NMEA altitude", "55 - NMEA GSA fix", "56 - NMEA PDOP", "57 - NMEA HDOP", _
                                            "58 - NMEA VDOP", "59 - NMEA max PRN", "5A - NMEA max SNR", "5B", "5C", "5D", "5E", "5F", _
                                            "60", "61", "62 - NB jamming indicator", "63 - NB jamming status", "64 - NB jamming level max", "65 - WB jamming indicator", "66 - acceleration", "67 - acceleration count 1", _
                                            "68 - acceleration count 2", "69 - deceleration count 1", "6A - deceleration count 2", "6B - acceleration maximum", "6C - deceleration maximum", "6D - speed maximum", "6E - distance travelled", "6F - timer to 100 km/h", _
                                            "70 - min timer to 100 km/h", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                            "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                            "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                            "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                            "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                            "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                            "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                            "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                            "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    Private Shared IOModule() As String = {"00 - line 1 input", "01 - line 2 input", "02 - line 3 input", "03 - line 4 input", "04", "05 - exp module interrupt", "06", "07 - RS-232", _
                                            "08 - line 1 output", "09 - line 2 output", "0A - line 3 output", "0B - line 4 output", "0C", "0D", "0E", "0F", _
                                            "10 - digital input", "11", "12", "13", "14 - RS-232 break", "15", "16", "17", _
                                            "18 - line 1 setup", "19 - line 2 setup", "1A - line 3 setup", "1B - line 4 setup", "1C", "1D", "1E", "1F - RS-232 setup", _
                                            "20 - digital output", "21", "22", "23", "24", "25", "26", "27", "28", "29", "2A", "2B - scratchpad checksum ", "2C - save scratchpad", "2D - H/W version", "2E - S/W version", "2F - link status", _
                                            "30 - ext I/O device input", "31 - ext I/O device input", "32 - ext I/O device input", "33 - ext I/O device input", "34 - ext I/O device input", "35 - ext I/O device input", "36 - ext I/O device input", "37 - ext I/O device input", _
                                            "38 - ext I/O device input", "39 - ext I/O device input", "3A - ext I/O device input", "3B - ext I/O device input", "3C - ext I/O device input", "3D - ext I/O device input", "3E - ext I/O device input", "3F - ext I/O device input", _
                                            "40 - ext I/O device input", "41 - ext I/O device input", "42 - ext I/O device input", "43 - ext I/O device input", "44 - ext I/O device input", "45 - ext I/O device input", "46 - ext I/O device input", "47 - ext I/O device input", _
                                            "48 - ext I/O device input", "49 - ext I/O device input", "4A - ext I/O device input", "4B - ext I/O device input", "4C - ext I/O device input", "4D - ext I/O device input", "4E - ext I/O device input", "4F - ext I/O device input", _
                                            "50 - scratchpad 00", "51 - scratchpad 01", "52 - scratchpad 02", "53 - scratchpad 03", "54 - scratchpad 04", "55 - scratchpad 05", "56 - scratchpad 06", "57 - scratchpad 07", _
                                            "58 - scratchpad 08", "59 - scratchpad 09", "5A - scratchpad 10", "5B - scratchpad 11", "5C - scratchpad 12", "5D - scratchpad 13", "5E - scratchpad 14", "5F - scratchpad 15", _
                                            "60 - scratchpad 16", "61 - scratchpad 17", "62 - scratchpad 18", "63 - scratchpad 19", "64 - scratchpad 20", "65 - scratchpad 21", "66 - scratchpad 22", "67 - scratchpad 23", _
                                            "68 - scratchpad 24", "69 - scratchpad 25", "6A - scratchpad 26", "6B - scratchpad 27", "6C - scratchpad 28", "6D - scratchpad 29", "6E - scratchpad 30", "6F - scratchpad 31", _
                                            "70 - data transformer 00", "71 - data transformer 01", "72 - data transformer 02", "73 - data transformer 03", "74 - data transformer 04", "75 - data transformer 05", "76 - data transformer 06", "77 - data transformer 07", _
                                            "78 - data transformer 08", "79 - data transformer 09", "7A - data transformer 10", "7B - data transformer 11", "7C - data transformer 12", "7D - data transformer 13", "7E - data transformer 14", "7F - data transformer 15", _
                                            "80 - extended I/O mask", "81 - extended I/O state", "82", "83 - extended I/O reset", "84", "85", "86", "87", _
                                            "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                            "90 - extended line 1", "91 - extended line 2", "92 - extended line 3", "93 - extended line 4", "94 - extended line 5", "95 - extended line 6", "96 - extended line 7", "97 - extended line 8", _
                                            "98 - extended line 9", "99 - extended line 10", "9A - extended line 11", "9B - extended line 12", "9C - extended line 13", "9D - extended line 14", "9E - extended line 15", "9F - extended line 16", _
                                            "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                            "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                            "C0 - scratchpad 32", "C1 - scratchpad 33", "C2 - scratchpad 34", "C3 - scratchpad 35", "C4 - scratchpad 36", "C5 - scratchpad 37", "C6 - scratchpad 38", "C7 - scratchpad 39", _
                                            "C8 - scratchpad 40", "C9 - scratchpad 41", "CA - scratchpad 42", "CB - scratchpad 43", "CC - scratchpad 44", "CD - scratchpad 45", "CE - scratchpad 46", "CF - scratchpad 47", _
                                            "D0 - scratchpad 48", "D1 - scratchpad 49", "D2 - scratchpad 50", "D3 - scratchpad 51", "D4 - scratchpad 52", "D5 - scratchpad 53", "D6 - scratchpad 54", "D7 - scratchpad 55", _
                                            "D8 - scratchpad 56", "D9 - scratchpad 57", "DA - scratchpad 58", "DB - scratchpad 59", "DC - scratchpad 60", "DD - scratchpad 61", "DE - scratchpad 62", "DF - scratchpad 63", _
                                            "E0 - data transformer 16", "E1 - data transformer 17", "E2 - data transformer 18", "E3 - data transformer 19", "E4 - data transformer 20", "E5 - data transformer 21", "E6 - data transformer 22", "E7 - data transformer 23", _
                                            "E8 - data transformer 24", "E9 - data transformer 25", "EA - data transformer 26", "EB - data transformer 27", "EC - data transformer 28", "ED - data transformer 29", "EE - data transformer 30", "EF - data transformer 31", _
                                            "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 9 labels. Flags 0–6 run from 13 to 19, and parameters 0–3 from 1A to 1D, so flag f is
    ''' at &amp;H13 + f and parameter q at &amp;H1A + q. Low-power entry fields at 40–46 and exit
    ''' fields at 50–56 follow the same pattern &amp;H10 apart: "lp mode" is 40 and 50, "duration"
    ''' 41 and 51, and "time" 44 and 54. The script ID is split across 23 (low) and 24 (high). Names
    ''' such as "active schedule" also appear in the timer table at 28, so a label is unique only
    ''' together with its module index.
    ''' </summary>
    Private Shared UnitControlModule() As String = {"00 - reset", "01 - power mode", "02 - uncond shutdown", "03 - temperature", "04 - battery", "05 - trigger action", "06 - shutdown", "07 - schedule off", _
                                            "08 - low battery", "09 - sleep", "0A - internal mV", "0B - battery delta", "0C - wakeup cause", "0D - random number", "0E - force LP schedule ON", "0F - power mode map", _
                                            "10 - opmode setting", "11 - active opmode", "12 - active schedule", "13 - flag 0", "14 - flag 1", "15 - flag 2", "16 - flag 3", "17 - flag 4", _
                                            "18 - flag 5", "19 - flag 6", "1A - parameter 0", "1B - parameter 1", "1C - parameter 2", "1D - parameter 3", "1E - ISN SCS interval", "1F - GID SCS interval", _
                                            "20 - save battery", "21 - battery drop", "22 - LP barring status", "23 - script ID low", "24 - script ID high", "25 - min tx battery", "26 - avg tx battery", "27 - hibernate", _
                                            "28", "29", "2A", "2B", "2C", "2D", "2E", "2F", _
                                            "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "3A", "3B", "3C", "3D", "3E", "3F", _
                                            "40 - lpentry lp mode", "41 - lpentry duration", "42 - lpentry wake setup", "43 - lpentry secs to reset", "44 - lpentry time", "45 - lpentry secs to lpexit", "46 - lpentry secs to lpreq", "47", _
                                            "48", "49", "4A", "4B", "4C", "4D", "4E", "4F", _
                                            "50 - lpexit lp mode", "51 - lpexit duration", "52 - lpexit wakeup cause", "53 - lpexit secs to reset", "54 - lpexit time", "55 - lpexit secs to lpentry", "56 - lpexit secs to lpexit", "57", _
                                            "58", "59", "5A", "5B", "5C", "5D", "5E", "5F", _
                                            "60 - active elapsed time", "61 - schedule elapsed time", "62", "63", "64", "65", "66", "67", _
                                            "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                            "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                            "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                            "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                            "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                            "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                            "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                            "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                            "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                            "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 0A labels. The violating and activity maps are each split into four words of 32
    ''' fences. Word w (0–3) covers fences 32w to 32w + 31 and is at port &amp;H10 + w for
    ''' violations and &amp;H18 + w for activity. For example, fence 70 falls in word 2 (range
    ''' 95-64), which is port 12 for violation and 1A for activity. Summary tests are at 01–04 and
    ''' the highest or lowest violating and conforming fences at 1C–1F. Every port from 20 to FF is
    ''' a bare hex code.
    ''' </summary>
    Private Shared GeofenceModule() As String = {"00 - fence status", "01 - any conforming", "02 - all conforming", "03 - any violating", "04 - all violating", "05 - fence validation", "06", "07", _
                                                 "08 - activity map", "09 - config read", "0A - config write", "0B - config checksum", "0C - config status", "0D - config init", "0E", "0F", _
                                                 "10 - violating map 31-0", "11 - violating map 63-32", "12 - violating map 95-64", "13 - violating map 127-96", "14", "15", "16", "17", _
                                                 "18 - activity map 31-0", "19 - activity map 63-32", "1A - activity map 95-64", "1B - activity map 127-96", "1C - highest violating", "1D - lowest violating", "1E - highest conforming", "1F - lowest conforming", _
                                                 "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "2A", "2B", "2C", "2D", "2E", "2F", _
                                                 "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "3A", "3B", "3C", "3D", "3E", "3F", _
                                                 "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "4A", "4B", "4C", "4D", "4E", "4F", _
                                                 "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "5A", "5B", "5C", "5D", "5E", "5F", _
                                                 "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                                 "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                                 "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                                 "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                                 "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                                 "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                                 "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                                 "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                                 "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                                 "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 0B labels. Only ports 00–14 are named, and 0D–0F, 11 and 15–FF are bare codes. The
    ''' oldest and newest records are described by two pairs: sequence ID and timestamp at 04–05 for
    ''' the first, and 06–07 for the last. Upload settings sit at 08 and 0A–0C, with per-path length
    ''' limits at 10, 12 and 13 and port 11 left bare between them. Port 14 is a separate
    ''' auto-upload switch from port 08.
    ''' </summary>
    Private Shared DataLogModule() As String = {"00 - command", "01 - erase", "02 - mode", "03 - record count", "04 - first seq ID", "05 - first timestamp", "06 - last seq ID", "07 - last timestamp", _
                                                 "08 - auto upload", "09 - percent full", "0A - upload direction", "0B - upload count", "0C - upload max age", "0D", "0E", "0F", _
                                                 "10 - upload max len", "11", "12 - serial max len", "13 - GPRS max len", "14 - satellite auto upload", "15", "16", "17", _
                                                 "18", "19", "1A", "1B", "1C", "1D", "1E", "1F", _
                                                 "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "2A", "2B", "2C", "2D", "2E", "2F", _
                                                 "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "3A", "3B", "3C", "3D", "3E", "3F", _
                                                 "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "4A", "4B", "4C", "4D", "4E", "4F", _
                                                 "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "5A", "5B", "5C", "5D", "5E", "5F", _
                                                 "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                                 "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                                 "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                                 "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                                 "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                                 "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                                 "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                                 "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                                 "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                                 "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 0C labels. Only eight ports carry names: 00–02, 05–06 and 09–0B. Everything else,
    ''' including 03–04, 07–08 and all of 0C–FF, is the bare hex code of its index. As in the other
    ''' tables, the position is the port number. Adding a name here means replacing the text of the
    ''' existing entry, so the array stays 256 long and every later label stays on its own port.
    ''' </summary>
    Private Shared ApplicationControllerModule() As String = {"00 - reset", "01 - application upgrade", "02 - new data file #", "03", "04", "05 - application version", "06 - framework version", "07", _
                                                              "08", "09 - application timer", "0A - application status", "0B - terminal reset flag", "0C", "0D", "0E", "0F", _
                                                              "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "1A", "1B", "1C", "1D", "1E", "1F", _
                                                              "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "2A", "2B", "2C", "2D", "2E", "2F", _
                                                              "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "3A", "3B", "3C", "3D", "3E", "3F", _
                                                              "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "4A", "4B", "4C", "4D", "4E", "4F", _
                                                              "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "5A", "5B", "5C", "5D", "5E", "5F", _
                                                              "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                                              "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                                              "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                                              "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                                              "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                                              "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                                              "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                                              "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                                              "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                                              "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 0D labels. Register r, written in hex in the name, is at port &amp;H10 + r for r from
    ''' 00 to 3F. Port 1A therefore reads "register 0A" and port 4F reads "register 3F". The offset
    ''' of &amp;H10 is easy to misread because both numbers are hex, unlike the decimal counters in
    ''' the alarm, timer and scratchpad names. Status words come in pairs: data status at 00–01,
    ''' error status at 04–05 and active status at 50–51. Ports from 52 upward are bare codes.
    ''' </summary>
    Private Shared ModbusModule() As String = {"00 - data status 0", "01 - data status 1", "02", "03", "04 - error status 0", "05 - error status 1", "06", "07", _
                                               "08", "09", "0A", "0B", "0C", "0D", "0E", "0F", _
                                               "10 - register 00", "11 - register 01", "12 - register 02", "13 - register 03", "14 - register 04", "15 - register 05", "16 - register 06", "17 - register 07", _
                                               "18 - register 08", "19 - register 09", "1A - register 0A", "1B - register 0B", "1C - register 0C", "1D - register 0D", "1E - register 0E", "1F - register 0F", _
                                               "20 - register 10", "21 - register 11", "22 - register 12", "23 - register 13", "24 - register 14", "25 - register 15", "26 - register 16", "27 - register 17", _
                                               "28 - register 18", "29 - register 19", "2A - register 1A", "2B - register 1B", "2C - register 1C", "2D - register 1D", "2E - register 1E", "2F - register 1F", _
                                               "30 - register 20", "31 - register 21", "32 - register 22", "33 - register 23", "34 - register 24", "35 - register 25", "36 - register 26", "37 - register 27", _
                                               "38 - register 28", "39 - register 29", "3A - register 2A", "3B - register 2B", "3C - register 2C", "3D - register 2D", "3E - register 2E", "3F - register 2F", _
                                               "40 - register 30", "41 - register 31", "42 - register 32", "43 - register 33", "44 - register 34", "45 - register 35", "46 - register 36", "47 - register 37", _
                                               "48 - register 38", "49 - register 39", "4A - register 3A", "4B - register 3B", "4C - register 3C", "4D - register 3D", "4E - register 3E", "4F - register 3F", _
                                               "50 - active status 0", "51 - active status 1", "52", "53", "54", "55", "56", "57", _
                                               "58", "59", "5A", "5B", "5C", "5D", "5E", "5F", _
                                               "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                               "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                               "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                               "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                               "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                               "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                               "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                               "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                               "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                               "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Laid out like the module tables, with one label per port 00–FF. Record header fields are at
    ''' 00–04 and metadata at 10–11. Data items 1–64, numbered in decimal, are at ports &amp;H20 to
    ''' &amp;H5F, so item n is at &amp;H1F + n. For example, data 17 → 31 + 17 = 48 = &amp;H30,
    ''' which reads "30 - data 17". Ports 05–0F, 12–1F and 60–FF carry no name.
    ''' </summary>
    Private Shared LoggedRecordModule() As String = {"00 - sequence ID", "01 - timestamp", "02 - length", "03 - record type", "04 - attributes", "05", "06", "07", _
                                                    "08", "09", "0A", "0B", "0C", "0D", "0E", "0F", _
                                                    "10 - meta data 1", "11 - meta data 2", "12", "13", "14", "15", "16", "17", "18", "19", "1A", "1B", "1C", "1D", "1E", "1F", _
                                                    "20 - data 1", "21 - data 2", "22 - data 3", "23 - data 4", "24 - data 5", "25 - data 6", "26 - data 7", "27 - data 8", _
                                                    "28 - data 9", "29 - data 10", "2A - data 11", "2B - data 12", "2C - data 13", "2D - data 14", "2E - data 15", "2F - data 16", _
                                                    "30 - data 17", "31 - data 18", "32 - data 19", "33 - data 20", "34 - data 21", "35 - data 22", "36 - data 23", "37 - data 24", _
                                                    "38 - data 25", "39 - data 26", "3A - data 27", "3B - data 28", "3C - data 29", "3D - data 30", "3E - data 31", "3F - data 32", _
                                                    "40 - data 33", "41 - data 34", "42 - data 35", "43 - data 36", "44 - data 37", "45 - data 38", "46 - data 39", "47 - data 40", _
                                                    "48 - data 41", "49 - data 42", "4A - data 43", "4B - data 44", "4C - data 45", "4D - data 46", "4E - data 47", "4F - data 48", _
                                                    "50 - data 49", "51 - data 50", "52 - data 51", "53 - data 52", "54 - data 53", "55 - data 54", "56 - data 55", "57 - data 56", _
                                                    "58 - data 57", "59 - data 58", "5A - data 59", "5B - data 60", "5C - data 61", "5D - data 62", "5E - data 63", "5F - data 64", _
                                                    "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "6A", "6B", "6C", "6D", "6E", "6F", _
                                                    "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                                    "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "8A", "8B", "8C", "8D", "8E", "8F", _
                                                    "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "9A", "9B", "9C", "9D", "9E", "9F", _
                                                    "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF", _
                                                    "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                                    "C0", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C9", "CA", "CB", "CC", "CD", "CE", "CF", _
                                                    "D0", "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "DA", "DB", "DC", "DD", "DE", "DF", _
                                                    "E0", "E1", "E2", "E3", "E4", "E5", "E6", "E7", "E8", "E9", "EA", "EB", "EC", "ED", "EE", "EF", _
                                                    "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF"}

    ''' <summary>
    ''' Module 0E labels. The same 47 event names, at offsets 00 to 2E, repeat in four blocks
    ''' prefixed "run", "wake", "hour" and "day", starting at 00, 40, 80 and C0. An event at offset
    ''' e is therefore found at e, &amp;H40 + e, &amp;H80 + e and &amp;HC0 + e. For example,
    ''' TxExpired at 16 also appears at 56, 96 and D6. The gaps 2F–3F, 6F–7F and AF–BF are bare, and
    ''' so is EF–FE. An event added to one block needs the same offset in all four to keep that
    ''' pattern. Port FF, "clear counters", is the only entry outside the blocks.
    ''' </summary>
    Private Shared DiagnosticModule() As String = {"00 - run PowerUp", "01 - run FatalErr", "02 - run Exception", "03 - run HardReset", "04 - run SoftReset", "05 - run LPEntryScheduled", "06 - run LPExitScheduled", "07 - run LPExitUnscheduled", _
                                                   "08 - run MinTxVoltageAvg", "09 - run TempWarning", "0A - run GPSFix2D", "0B - run GPSFix3D", "0C - run GPSFixLost", "0D - run BBSwitchAttempt", "0E - run BBAcquireAttempt", "0F - run BBAcquired", _
                                                   "10 - run TCAcquired", "11 - run RxCompleted", "12 - run RxAcked", "13 - run RxFail", "14 - run TxCompleted", "15 - run TxAck", "16 - run TxExpired", "17 - run TxReplaced", _
                                                   "18 - run TxUnsent", "19 - run BBUWFound", "1A - run BBCWGood", "1B - run BBCWRecovered", "1C - run BBCWBad", "1D - run LowSNRFrames", "1E - run FdiskDefrag", "1F - run FdiskError", _
                                                   "20 - run GTMAttempt", "21 - run GTMLost", "22 - run SCSFrame", "23 - run SCSFrameMissed", "24 - run LPCancelled", "25 - run LPForced", "26 - run GPRSPowerCycle", "27 - run TCSwitchAttempt", _
                                                   "28 - run TCAcquireAttempt", "29 - run BBChannelLost", "2A - run TCChannelLost", "2B - run TCUWFound", "2C - run TCCWGood", "2D - run TCCWRecovered", "2E - run TCCWBad", "2F", _
                                                   "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "3A", "3B", "3C", "3D", "3E", "3F", _
                                                   "40 - wake PowerUp", "41 - wake FatalErr", "42 - wake Exception", "43 - wake HardReset", "44 - wake SoftReset", "45 - wake LPEntryScheduled", "46 - wake LPExitScheduled", "47 - wake LPExitUnscheduled", _
                                                   "48 - wake MinTxVoltageAvg", "49 - wake TempWarning", "4A - wake GPSFix2D", "4B - wake GPSFix3D", "4C - wake GPSFixLost", "4D - wake BBSwitchAttempt", "4E - wake BBAcquireAttempt", "4F - wake BBAcquired", _
                                                   "50 - wake TCAcquired", "51 - wake RxCompleted", "52 - wake RxAcked", "53 - wake RxFail", "54 - wake TxCompleted", "55 - wake TxAck", "56 - wake TxExpired", "57 - wake TxReplaced", _
                                                   "58 - wake TxUnsent", "59 - wake BBUWFound", "5A - wake BBCWGood", "5B - wake BBCWRecovered", "5C - wake BBCWBad", "5D - wake LowSNRFrames", "5E - wake FdiskDefrag", "5F - wake FdiskError", _
                                                   "60 - wake GTMAttempt", "61 - wake GTMLost", "62 - wake SCSFrame", "63 - wake SCSFrameMissed", "64 - wake LPCancelled", "65 - wake LPForced", "66 - wake GPRSPowerCycle", "67 - wake TCSwitchAttempt", _
                                                   "68 - wake TCAcquireAttempt", "69 - wake BBChannelLost", "6A - wake TCChannelLost", "6B - wake TCUWFound", "6C - wake TCCWGood", "6D - wake TCCWRecovered", "6E - wake TCCWBad", "6F", _
                                                   "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "7A", "7B", "7C", "7D", "7E", "7F", _
                                                   "80 - hour PowerUp", "81 - hour FatalErr", "82 - hour Exception", "83 - hour HardReset", "84 - hour SoftReset", "85 - hour LPEntryScheduled", "86 - hour LPExitScheduled", "87 - hour LPExitUnscheduled", _
                                                   "88 - hour MinTxVoltageAvg", "89 - hour TempWarning", "8A - hour GPSFix2D", "8B - hour GPSFix3D", "8C - hour GPSFixLost", "8D - hour BBSwitchAttempt", "8E - hour BBAcquireAttempt", "8F - hour BBAcquired", _
                                                   "90 - hour TCAcquired", "91 - hour RxCompleted", "92 - hour RxAcked", "93 - hour RxFail", "94 - hour TxCompleted", "95 - hour TxAck", "96 - hour TxExpired", "97 - hour TxReplaced", _
                                                   "98 - hour TxUnsent", "99 - hour BBUWFound", "9A - hour BBCWGood", "9B - hour BBCWRecovered", "9C - hour BBCWBad", "9D - hour LowSNRFrames", "9E - hour FdiskDefrag", "9F - hour FdiskError", _
                                                   "A0 - hour GTMAttempt", "A1 - hour GTMLost", "A2 - hour SCSFrame", "A3 - hour SCSFrameMissed", "A4 - hour LPCancelled", "A5 - hour LPForced", "A6 - hour GPRSPowerCycle", "A7 - hour TCSwitchAttempt", _
                                                   "A8 - hour TCAcquireAttempt", "A9 - hour BBChannelLost", "AA - hour TCChannelLost", "AB - hour TCUWFound", "AC - hour TCCWGood", "AD - hour TCCWRecovered", "AE - hour TCCWBad", "AF", _
                                                   "B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "B8", "B9", "BA", "BB", "BC", "BD", "BE", "BF", _
                                                   "C0 - day PowerUp", "C1 - day FatalErr", "C2 - day Exception", "C3 - day HardReset", "C4 - day SoftReset", "C5 - day LPEntryScheduled", "C6 - day LPExitScheduled", "C7 - day LPExitUnscheduled", _
                                                   "C8 - day MinTxVoltageAvg", "C9 - day TempWarning", "CA - day GPSFix2D", "CB - day GPSFix3D", "CC - day GPSFixLost", "CD - day BBSwitchAttempt", "CE - day BBAcquireAttempt", "CF - day BBAcquired", _
                                                   "D0 - day TCAcquired", "D1 - day RxCompleted", "D2 - day RxAcked", "D3 - day RxFail", "D4 - day TxCompleted", "D5 - day TxAck", "D6 - day TxExpired", "D7 - day TxReplaced", _
                                                   "D8 - day TxUnsent", "D9 - day BBUWFound", "DA - day BBCWGood", "DB - day BBCWRecovered", "DC - day BBCWBad", "DD - day LowSNRFrames", "DE - day FdiskDefrag", "DF - day FdiskError", _
                                                   "E0 - day GTMAttempt", "E1 - day GTMLost", "E2 - day SCSFrame", "E3 - day SCSFrameMissed", "E4 - day LPCancelled", "E5 - day LPForced", "E6 - day GPRSPowerCycle", "E7 - day TCSwitchAttempt", _
                                                   "E8 - day TCAcquireAttempt", "E9 - day BBChannelLost", "EA - day TCChannelLost", "EB - day TCUWFound", "EC - day TCCWGood", "ED - day TCCWRecovered", "EE - day TCCWBad", "EF", _
                                                   "F0", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "FA", "FB", "FC", "FD", "FE", "FF - clear counters"}

    ''' <summary>
    ''' Port lists by use, each the module number of its PortDescription table. The wake-up ports
    ''' of the IO lines are the IO module's (6), as CIOWakeupEditorForm lists them.
    ''' </summary>
    Public Enum EPortListType
        ''' <summary>
        ''' A value of 6 selects PortDescription(6), which is IOModule, and ModuleDescription(6),
        ''' "06 - I/O". That table names its serial ports at 07 (RS-232), 14 (RS-232 break) and 1F
        ''' (RS-232 setup). Renumbering this member would point callers at a different module's
        ''' labels. No check in this class ties the value to the array length, so any new member
        ''' must stay within 0 to 15 or indexing will throw IndexOutOfRangeException.
        ''' </summary>
        SerialTx = 6
    End Enum
    ''' <summary>
    ''' Outer index is the module number 0–15, and inner index is the port 0–255. For example,
    ''' PortDescription(5)(&amp;H15) returns "15 - speed" from GPSModule. Anything outside these
    ''' ranges throws IndexOutOfRangeException. Shared field initializers run in the order they are
    ''' written, so this line must stay below every table it lists. Placed above them, it would
    ''' capture Nothing for each slot. The order here must also match ModuleDescription entry for
    ''' entry. The array elements are the same objects as the private tables, so writing to them
    ''' changes those tables.
    ''' </summary>
    Public Shared PortDescription()() As String = {TerminalModule, ReservedModule, AlarmModule, TimerModule, AirModule, GPSModule, IOModule, ReservedModule, ReservedModule, UnitControlModule, GeofenceModule, DataLogModule, ApplicationControllerModule, ModbusModule, DiagnosticModule, ReservedModule}
    ''' <summary>
    ''' Each name starts with the module number as two hex digits, and its position equals that
    ''' number, so entry 9 is "09 - Unit Control". That matches PortDescription(9), which is
    ''' UnitControlModule. Changes to module order must be made in both arrays together. Otherwise a
    ''' module name would be shown next to another module's port labels.
    ''' </summary>
    Public Shared ModuleDescription() As String = {"00 - Terminal Info", "01 - Reserved", "02 - Alarms", "03 - Timers", "04 - Air Interface", "05 - GPS", "06 - I/O", "07 - Reserved", "08 - Configuration", "09 - Unit Control", "0A - Geofence", "0B - Data Log", "0C - App Controller", "0D - Modbus", "0E - Diagnostics", "0F - Reserved"}
End Class
