' The reader stand-in's state: what a handheld reader keeps (settings, clock, memory, lists, tasks), plain, not the firmware.

''' <summary>One recorded tag read. Seq grows with every read; Extra holds join data (e.g. a weight for action 130).</summary>
Public Class MemoryRead
    Public Seq As Integer
    Public Stamp As DateTime
    Public Action As Integer
    Public ActionPlus As Integer
    Public TagType As String = "FDXB"
    Public Eid As String
    Public Extra As String() = {}
End Class

''' <summary>A group of recorded reads, as the reader's memory holds them.</summary>
Public Class MemoryGroup
    Public Id As Integer
    Public Name As String
    Public Created As DateTime
    Public Reads As New List(Of MemoryRead)
End Class

''' <summary>One link list entry: EID (22 digits) to VID and alert id.</summary>
Public Class LinkEntry
    Public Eid As String
    Public Vid As String
    Public AlertId As Integer
End Class

''' <summary>One field of a task definition (CIF), with its options (CIT: number to {name, download}).</summary>
Public Class TaskField
    Public Name As String
    Public Type As Integer
    Public Length As Integer
    Public Decimals As Integer
    Public NumOptions As Integer
    Public Args As String() = {}
    Public Options As New SortedDictionary(Of Integer, String())
End Class

''' <summary>One task definition slot, filled by CIN/CIP/CIH/CIE/CIO/CIG/CIC/CIF/CIT.</summary>
Public Class TaskDef
    Public Name As String = ""
    Public Prefix As String = ""
    Public Suffix As String = ""
    Public Params As String() = {}
    Public Sequence As New List(Of Integer)
    Public Groups As New SortedDictionary(Of Integer, String)
    Public Conditions As New SortedDictionary(Of Integer, String)
    Public Fields As New SortedDictionary(Of Integer, TaskField)
End Class

''' <summary>A selection list (XSELD) with its entries (XSELO: index to {display, download}).</summary>
Public Class SelectionList
    Public Name As String
    Public Count As Integer
    Public Entries As New SortedDictionary(Of Integer, String())
End Class

''' <summary>
''' Everything the stand-in keeps. The network thread changes it under SyncLock Me; tests may read
''' it the same way.
''' </summary>
Partial Public Class ReaderState
    Public ReadOnly Model As String
    Public VersionString As String
    Public SerialNumber As String
    Public BtVersion As String = "1.20"
    Public BtAddress As String = "0012F3A1B2C3"
    Public BtModel As Byte = 2
    Public WlanVersion As String = "2.01"
    Public WlanAddress As String = "0012F3D4E5F6"
    Public WlanModel As Byte = 1

    ''' <summary>Parameters keyed "GN|PN" with their value as text.</summary>
    Public ReadOnly Params As New Dictionary(Of String, String)
    ''' <summary>Keys of parameters that hold free text; all others must be whole numbers.</summary>
    Public ReadOnly TextParams As New HashSet(Of String)
    Public ClockOffset As TimeSpan = TimeSpan.Zero
    Public ReadOnly Groups As New List(Of MemoryGroup)
    Public ReadOnly LinkList As New List(Of LinkEntry)
    Public ReadOnly Alerts As New SortedDictionary(Of Integer, String)
    ''' <summary>Quick menu slots 0..10: {menuId, caption}, or Nothing for an empty slot.</summary>
    Public ReadOnly QuickMenu(10)() As String
    ''' <summary>Menu items the reader offers for the quick menu (XLQMENU): id to name.</summary>
    Public ReadOnly QuickMenuItems As New SortedDictionary(Of Integer, String)
    Public ReadOnly Tasks(24) As TaskDef
    Public CurrentTask As Integer
    Public ReadOnly SelectionLists As New SortedDictionary(Of Integer, SelectionList)
    ''' <summary>Reads with Seq at or below this were erased from the task data by CEW.</summary>
    Public TaskDataErasedUpTo As Integer
    Public NextSeq As Integer = 1
    Public BarcodeConfig As String = "^XA^FO20,20^BY2^BCN,80,Y,N,N^FD%NIC%^FS^XZ"
    ''' <summary>Progress of a module or reader update by DLE target byte (0 reader, &amp;H9F BT, &amp;H9E WLAN).</summary>
    Public ReadOnly UpdateProgress As New Dictionary(Of Byte, Integer)
    Public UpdateFile As String = ""
    Public MassStorageRequested As Boolean
    ''' <summary>Every command received, text as sent or DLE payload in hex, in order.</summary>
    Public ReadOnly Received As New List(Of String)

    Public Sub New(model As String, featureMask As Integer)
        Me.Model = model.ToUpperInvariant()
        VersionString = Me.Model & " SIM/01.04.07 V.02.15"
        SerialNumber = Me.Model & "-12345678"
        SeedParameters(featureMask)
        Alerts(1) = "Vaccinate"
        Alerts(2) = "Check weight"
        Alerts(3) = "Sell"
        Dim names = "3|Tasks|5|Data|6|Setup|7|Bluetooth|8|WLAN|13|New Group|28|Clear Data|32|Select Group|35|Select Task|43|Memory Info|44|Show Data|50|Device Info|58|Show Firmware Info|62|Set Switch Off Time|74|Set Date/Time|115|Print".Split("|"c)
        For i = 0 To names.Length - 1 Step 2
            QuickMenuItems(CInt(names(i))) = names(i + 1)
        Next
        QuickMenu(0) = {"3", "Tasks"}
        QuickMenu(1) = {"5", "Data"}
        QuickMenu(2) = {"43", "Memory Info"}
        SeedMemory()
        LinkList.Add(New LinkEntry With {.Eid = Groups(0).Reads(0).Eid, .Vid = "Cow 1", .AlertId = 1})
        LinkList.Add(New LinkEntry With {.Eid = Groups(0).Reads(1).Eid, .Vid = "Cow 2", .AlertId = 0})
        LinkList.Add(New LinkEntry With {.Eid = Groups(1).Reads(0).Eid, .Vid = "Heifer 7", .AlertId = 2})
        SeedTask()
    End Sub

    ''' <summary>Defaults of the program's parameter table (CReaderSettings.initParameters), plus 0|1 (features) and 49|64 (tag format).</summary>
    Private Sub SeedParameters(featureMask As Integer)
        Dim nums = "0|1=" & featureMask & ";5|16=3;5|1=10;5|17=60;5|19=100;5|18=14;5|3=0;6|20=0;6|19=1;7|69=0;7|68=1;7|20=60;" &
            "7|5=60;7|67=5;7|14=0;7|13=0;7|10=1;7|11=1;7|64=0;1|11=0;1|35=0;6|17=4;49|64=4;32|1=2;32|21=0;32|3=5;6|24=1;" &
            "33|1=0;33|2=0;33|3=5;50|128=0;50|129=0;50|130=5;48|128=0;48|3=1;48|2=3;48|131=2015;48|138=1;48|129=2010;" &
            "48|4=115200;50|132=0;50|133=0;50|134=0;50|135=0;50|136=3;50|138=32;50|137=0;6|21=0;6|11=2;7|7=0;6|23=1;" &
            "5|33=0;5|34=1;5|35=1;7|34=0"
        For Each kv In nums.Split(";"c)
            Dim p = kv.Split("="c)
            Params(p(0)) = p(1)
        Next
        Dim texts = "1|34=;32|20=1234;32|22=;50|159=;48|21=simnet;48|22=;48|132=127.0.0.1;48|130=;48|133=;48|135=;" &
            "50|144=;50|145=;50|146=;50|147=;50|148=;50|149=;50|150=;50|151="
        For Each kv In texts.Split(";"c)
            Dim p = kv.Split("="c)
            Params(p(0)) = p(1)
            TextParams.Add(p(0))
        Next
    End Sub

    ''' <summary>Two groups of reads with ISO 24631 EIDs, yesterday and today, so downloads have something to show.</summary>
    Private Sub SeedMemory()
        Dim day1 = DateTime.Today.AddDays(-1).AddHours(9).AddMinutes(15)
        Dim g1 = AddGroup("Group 1", day1)
        For i = 0 To 4
            AddRead(g1, day1.AddSeconds(12 + 40 * i), "1000000982000123456" & (701 + i).ToString())
        Next
        Dim day2 = DateTime.Today.AddHours(7).AddMinutes(30)
        Dim g2 = AddGroup("Group 2", day2)
        For i = 0 To 3
            AddRead(g2, day2.AddSeconds(20 + 35 * i), "1000000276000987654" & (321 + i).ToString())
        Next
        If (FeatureMask() And 1024) <> 0 Then
            ' Join data: one weighing of the first animal of the group.
            Dim r = AddRead(g2, day2.AddSeconds(200), g2.Reads(0).Eid)
            r.Action = 130
            r.Extra = {"512.5"}
        End If
    End Sub

    ''' <summary>A small task in slot 0 (EID, date, weight, treatment) so task data can be downloaded before any upload.</summary>
    Private Sub SeedTask()
        Dim t As New TaskDef With {.Name = "Weighing", .Prefix = "W", .Suffix = "END"}
        t.Fields(0) = New TaskField With {.Name = "EID", .Type = 7, .Length = 23}
        t.Fields(1) = New TaskField With {.Name = "Date", .Type = 4, .Length = 10}
        t.Fields(2) = New TaskField With {.Name = "Weight", .Type = 2, .Length = 5, .Decimals = 1}
        t.Fields(3) = New TaskField With {.Name = "Treatment", .Type = 1, .Length = 10, .NumOptions = 2}
        t.Fields(3).Options(0) = {"None", "N"}
        t.Fields(3).Options(1) = {"Wormer", "W1"}
        t.Sequence.AddRange({0, 1, 2, 3})
        Tasks(0) = t
    End Sub

    Public Function FeatureMask() As Integer
        Dim v As Integer
        Integer.TryParse(Params("0|1"), v)
        Return v
    End Function

    ''' <summary>The reader's clock: the host clock plus the offset that XSCLOCK set.</summary>
    Public Function Clock() As DateTime
        Return DateTime.Now + ClockOffset
    End Function

    Public Function AddGroup(name As String, created As DateTime) As MemoryGroup
        Dim id = If(Groups.Count = 0, 1, Groups.Max(Function(x) x.Id) + 1)
        Dim g As New MemoryGroup With {.Id = id, .Name = name, .Created = created}
        Groups.Add(g)
        Return g
    End Function

    Public Function AddRead(g As MemoryGroup, stamp As DateTime, eid As String) As MemoryRead
        Dim r As New MemoryRead With {.Seq = NextSeq, .Stamp = stamp, .Eid = eid}
        NextSeq += 1
        g.Reads.Add(r)
        Return r
    End Function

    ''' <summary>All reads of all groups in memory order.</summary>
    Public Function AllReads() As List(Of MemoryRead)
        Return Groups.SelectMany(Function(g) g.Reads).ToList()
    End Function

    Public Function FindLink(eid As String) As LinkEntry
        Return LinkList.FirstOrDefault(Function(l) l.Eid = eid)
    End Function

    ''' <summary>An EID (22-digit ISO 24631) in the tag download format n of parameter 49|64.</summary>
    Public Shared Function FormatEid(eid As String, n As Integer) As String
        If eid.Length <> 22 OrElse Not eid.All(AddressOf Char.IsDigit) Then Return eid
        Dim flag = CInt(eid.Substring(0, 1)), retag = CInt(eid.Substring(1, 1)), species = CInt(eid.Substring(2, 2))
        Dim reserved = CInt(eid.Substring(4, 2)), block = CInt(eid.Substring(6, 1))
        Dim country = CInt(eid.Substring(7, 3)), nic = CLng(eid.Substring(10, 12))
        Dim bits As ULong = (CULng(Math.Min(flag, 1)) << 63) Or (CULng(Math.Min(retag, 7)) << 60) Or
            (CULng(Math.Min(species, 31)) << 55) Or (CULng(Math.Min(reserved, 63)) << 49) Or
            (CULng(Math.Min(block, 1)) << 48) Or (CULng(country And &H3FF) << 38) Or CULng(nic And &H3FFFFFFFFFL)
        Select Case n
            Case 0
                If flag = 1 Then Return String.Format("A{0}{1:D2}{2:D2}{3}{4:D4}{5:D12}", retag, species, reserved, If(block = 1, "D", "0"), country, nic)
                Return String.Format("R{0:D4}{1:D16}", CInt((nic >> 52) And &HFFF), CLng(bits And &HFFFFFFFFFFFFFUL))
            Case 1 : Return String.Format("{0:D3}{1:D12}", country, nic)
            Case 2 : Return String.Format("{0:D4}{1:D12}", country, nic)
            Case 3 : Return String.Format("{0:D3} {1:D12}", country, nic)
            Case 5 : Return String.Format("{0:X16}", bits)
            Case Else : Return eid
        End Select
    End Function
End Class
