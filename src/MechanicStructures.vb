''' <summary>
''' Defines the byte layouts of the customer, vehicle, part, account transaction and running-total
''' records, so each can be marshaled to and from one flat block of bytes. Every structure with a
''' StructLayout attribute uses sequential layout with pack 1, so fields follow each other with no
''' padding, and each array field carries a ByValArray size that fixes how many elements the
''' marshaler reads and writes. The large records embed the small structures by value, so resizing
''' any small type shifts every later offset in each record that contains it. The length constants
''' sit beside the layouts; for the current, part and customer records they equal the byte sums of
''' their fields with one byte per Char. The two structures at the end have no layout attributes and
''' hold a code, specs and a few other values as ordinary managed types.
''' </summary>
Public Class MechanicStructures
    ''' <summary>
    ''' One length constant per top-level record. None is computed from the layouts, so after
    ''' changing a layout, re-add the field sizes by hand and update the matching constant.
    ''' </summary>
    Public Const AccountTransactionLength As Integer = 122
    ''' <summary>
    ''' 870 = 6 for Format and LockFlag, 80 for Number, 40 for Resource, 80 for Count, 200 for each
    ''' of the three audit arrays (20 entries of 10 bytes) and 64 for the eight Double totals.
    ''' </summary>
    Public Const CurrentLength As Integer = 870
    ''' <summary>
    ''' 2116 is the byte sum of PartType's fields. The largest parts are Report at 336 (6 entries of
    ''' 56), Supplier at 196 (4 of 49), FIFO at 192 (6 of 32) and Purchase at 168 (6 of 28).
    ''' </summary>
    Public Const PartLength As Integer = 2116
    Public Const VehicleLength As Integer = 2388
    ''' <summary>
    ''' 1537 is the byte sum of CustomerType's fields. This includes three embedded AddressType
    ''' blocks of 202 bytes each and two TransactionType blocks of 21.
    ''' </summary>
    Public Const CustomerLength As Integer = 1537
    ''' <summary>
    ''' Pack 1 removes alignment padding. Format fills bytes 0 to 3 and LockFlag bytes 4 and 5. The
    ''' one-character DocumentType sits at offset 6, and DocumentNumber follows it directly at
    ''' offset 7, where default alignment would have moved it to 8.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure AccountTransactionType
        Public Format As Integer
        Public LockFlag As Short
        ''' <summary>
        ''' Single-character codes are still declared as one-element arrays so they marshal as one
        ''' byte in place; read the value as DocumentType(0). Under the default Ansi character set
        ''' each Char marshals as one byte.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public DocumentType() As Char
        Public DocumentNumber As Integer
        Public DocumentDate As Integer
        Public DocumentID As Integer
        Public PostingNumber As Integer
        Public LineNumber As Short
        ''' <summary>
        ''' The marshaler copies exactly sizeconst elements, so this array should be created with 12
        ''' elements before the structure is marshaled, whatever length the text has.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public Flag() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public AccountType() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public AccountCode() As Char
        Public AccountID As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public DebitOrCredit() As Char
        ''' <summary>
        ''' Because of pack 1, Value starts at the unaligned offset 55: 6 header bytes, then 49
        ''' bytes of codes, numbers and flags before it.
        ''' </summary>
        Public Value As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=39)> _
        Public Comment() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=9)> _
        Public Reference() As Char
        Public ReconcileNumber1 As Integer
        Public ReconcileNumber2 As Integer
    End Structure


    ''' <summary>
    ''' CustomerType embeds this three times, and each copy adds 202 bytes in place: 30 + 30 + 24
    ''' for the street lines and suburb, 6 each for state, postcode and map, 35 each for the two
    ''' phones and 30 for the contact.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure AddressType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Street1() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Street2() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=24)> _
        Public Suburb() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public State() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public PostCode() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public Map() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=35)> _
        Public Phone1() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=35)> _
        Public Phone2() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Contact() As Char
    End Structure


    ''' <summary>
    ''' 21 bytes (a 1-byte type and a 20-byte code). PartType holds six of these back to back, 126
    ''' bytes in all.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure AlternatePartType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public Type() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public Code() As Char
    End Structure


    ''' <summary>
    ''' 14 bytes: 4 for the number, 4 for the date, 4 initials and 2 for the terminal. CustomerType
    ''' and VehicleType each embed three of these for Created, Modified and Posted. PartType spells
    ''' out the same fields in the same order as separate prefixed members, so a change here does
    ''' not reach PartType.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure AuditType
        Public Number As Integer
        Public AuditDate As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> _
        Public Initials() As Char
        Public Terminal As Short
    End Structure


    ''' <summary>
    ''' The same fields as AuditType without Number, 10 bytes in all. CurrentType has three 20-entry
    ''' arrays of these, so each extra byte here adds 60 bytes to CurrentType and breaks
    ''' CurrentLength.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure CurrentNumberAuditType
        Public AuditDate As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> _
        Public Initials() As Char
        Public Terminal As Short
    End Structure


    ''' <summary>
    ''' The fields are placed so that the three 20-entry value arrays are each followed by a
    ''' 20-entry audit array. If code reads entry i of a value array together with entry i of its
    ''' audit array, keep the sizeconst values equal.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure CurrentType
        Public Format As Integer
        Public LockFlag As Short
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public Number() As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public NumberAudit() As CurrentNumberAuditType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public Resource() As Short
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public ResourceAudit() As CurrentNumberAuditType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public Count() As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public CountAudit() As CurrentNumberAuditType
        ''' <summary>
        ''' The eight totals start at offset 806 (6 + 80 + 200 + 40 + 200 + 80 + 200) and fill the
        ''' last 64 bytes, ending exactly at 870.
        ''' </summary>
        Public TotalDebits As Double
        Public TotalCredits As Double
        Public TotalCustomers As Double
        Public TotalSuppliers As Double
        Public TotalAssets As Double
        Public TotalLiabilities As Double
        Public TotalIncome As Double
        Public TotalExpense As Double
    End Structure


    ''' <summary>
    ''' The record is built mostly from embedded structures and fixed arrays, so its size does not
    ''' depend on the data it holds. Every instance marshals to the same 1537 bytes.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure CustomerType
        Public Format As Integer
        Public LockFlag As Short
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public Type() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public Code() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Name() As Char
        ''' <summary>
        ''' Address starts at offset 49 (6 header bytes + 1 type + 12 code + 30 name). Office and
        ''' Store follow at 251 and 453, because each AddressType is embedded whole.
        ''' </summary>
        Public Address As AddressType
        Public Office As AddressType
        Public Store As AddressType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=5)> _
        Public Info() As InfoType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Flag() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public TaxNumber() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public TaxClass() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public AccountNumber() As Char
        Public CreditLimit As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public DiscountLevel() As Char
        Public OpeningBalance As Double
        Public CurrentBalance As Double
        Public TotalDebits As Double
        Public TotalCredits As Double
        Public StatementNumber As Short
        Public StatementDate As Integer
        ''' <summary>
        ''' AgedBalance and LockedBalance are each five Doubles, 40 bytes, placed one after the
        ''' other after StatementDate.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=5)> _
        Public AgedBalance() As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=5)> _
        Public LockedBalance() As Double
        Public UnprintedDebits As Double
        Public UnprintedCredits As Double
        ''' <summary>
        ''' Each embedded TransactionType adds 21 bytes. Pack 1 leaves each Value Double unaligned
        ''' inside it.
        ''' </summary>
        Public LastDebit As TransactionType
        Public LastCredit As TransactionType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public Report() As CustomerReportType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=5)> _
        Public Reminder() As ReminderType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> _
        Public Keyword() As KeywordType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public ABN() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public LetterFax() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public LetterAttention() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public LetterGreet() As Char
        Public LetterNumber As Short
        Public LetterDate As Integer
        ''' <summary>
        ''' The three AuditType blocks start at offsets 1491, 1505 and 1519. FirstDate then takes
        ''' bytes 1533 to 1536, which gives the total of 1537.
        ''' </summary>
        Public Created As AuditType
        Public Modified As AuditType
        Public Posted As AuditType
        Public FirstDate As Integer
    End Structure


    ''' <summary>
    ''' 24 bytes: two Integer dates and two Doubles. The field PreviousValuerate keeps its spelling,
    ''' and only order and size matter to the layout.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure CustomerReportType
        Public FirstDate As Integer
        Public LastDate As Integer
        Public Value As Double
        Public PreviousValuerate As Double
    End Structure


    ''' <summary>
    ''' 32 bytes: two Integers and three Doubles. PartType holds six, 192 bytes.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure FIFOType
        Public PurchaseNumber As Integer
        Public PurchaseDate As Integer
        Public Quantity As Double
        Public Price As Double
        Public Remaining As Double
    End Structure


    ''' <summary>
    ''' The text is wrapped in a structure so that an Info field can declare a fixed array of
    ''' fixed-length lines. For example, five lines of 30 bytes sit back to back as 150 bytes in the
    ''' record.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure InfoType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Text() As Char
    End Structure


    ''' <summary>
    ''' 10 bytes per keyword. CustomerType holds 8 of these (80 bytes); PartType and VehicleType
    ''' hold 10 each (100 bytes).
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure KeywordType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Text() As Char
    End Structure


    ''' <summary>
    ''' 30 bytes (a 10-byte heading and 20-byte text). VehicleType holds six, 180 bytes.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure LongSpecType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Heading() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public Text() As Char
    End Structure


    ''' <summary>
    ''' 14 bytes, with the meter kept as 10 characters. This type and MeterDateTypeInt cannot be
    ''' swapped: replacing one with the other moves every later field by 6 bytes per occurrence.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure MeterDateType
        Public MeterDate As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Meter() As Char
    End Structure


    ''' <summary>
    ''' 8 bytes, with the meter stored as an Integer. In this class only ServicePartType uses it.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
Public Structure MeterDateTypeInt
        Public MeterDate As Integer
        Public Meter As Integer
    End Structure


    ''' <summary>
    ''' Unlike the customer and vehicle records, this record spells its last-invoice, last-purchase
    ''' and audit groups out as flat prefixed fields instead of nested structures. The byte order is
    ''' the same either way.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure PartType
        Public Format As Integer
        Public LockFlag As Short
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public Type() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=15)> _
        Public Code() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Description() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public Department() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> _
        Public Group() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=3)> _
        Public Package() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=7)> _
        Public Bin() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Reference() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public Spec() As ShortSpecType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=5)> _
        Public Info() As InfoType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Flag() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Keyword() As KeywordType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public AlternatePart() As AlternatePartType
        ''' <summary>
        ''' Four SupplierType entries of 49 bytes give 196 bytes. Each entry has its own unaligned
        ''' Doubles because of pack 1.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> _
        Public Supplier() As SupplierType
        Public Minimum As Double
        Public Maximum As Double
        Public CurrentQuantity As Double
        Public CurrentValue As Double
        Public CurrentAverage As Double
        Public ReservedQuantity As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public AllocatedQuantity() As Double
        Public ServiceQuantity As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public ServiceMultiplier() As Char
        ''' <summary>
        ''' Ten PlacesType entries of 3 bytes give 30 bytes.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Places() As PlacesType
        Public List As Double
        Public Cost As Double
        Public Sell As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public TaxClass() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public TaxRate() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public CostTax() As Char
        Public CostPrice As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=3)> _
        Public SellTax() As Char
        Public SellPrice As Double
        Public PercentMarkupInc As Double
        Public DollarMarkupInc As Double
        ''' <summary>
        ''' Nine Doubles, 72 bytes, between DollarMarkupInc and MinimumMarkup.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=9)> _
        Public Discount() As Double
        Public MinimumMarkup As Double
        Public Spare1 As Double
        Public Spare2 As Double
        Public ShipWeight As Double
        Public ShipVolume As Double
        Public ShipCharge As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public StocktakeStatus() As Char
        Public StocktakeCount As Double
        Public StocktakeAdjustment As Double
        Public StocktakeDate As Integer
        ''' <summary>
        ''' Purchase, FIFO and Report are each fixed at six entries, adding 168, 192 and 336 bytes.
        ''' They end at offset 1838.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public Purchase() As PurchaseType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public FIFO() As FIFOType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public Report() As ReportType
        Public SalesStart As Integer
        ''' <summary>
        ''' Single is 4 bytes, so SalesMonth takes 76 bytes (19 × 4) and SalesYear takes 28 (7 × 4),
        ''' directly after the 4-byte SalesStart.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=19)> _
        Public SalesMonth() As Single
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=7)> _
        Public SalesYear() As Single
        ''' <summary>
        ''' Each flattened group is 28 bytes, in the order number, date, ID, quantity, value. Keep
        ''' that order if fields are added, or later offsets move.
        ''' </summary>
        Public LastInvoice_Number As Integer
        Public LastInvoice_Date As Integer
        Public LastInvoice_ID As Integer
        Public LastInvoice_Quantity As Double
        Public LastInvoice_Value As Double
        Public LastPurchase_Number As Integer
        Public LastPurchase_Date As Integer
        Public LastPurchase_ID As Integer
        Public LastPurchase_Quantity As Double
        Public LastPurchase_Value As Double
        Public LastPriceUpdate As Integer
        Public LastPriceChange As Integer
        ''' <summary>
        ''' Three groups of 14 bytes that repeat AuditType's field order and sizes, starting at
        ''' offset 2010.
        ''' </summary>
        Public Created_Number As Integer
        Public Created_Date As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> _
        Public Created_Initials() As Char
        Public Created_Terminal As Short
        Public Modified_Number As Integer
        Public Modified_Date As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> _
        Public Modified_Initials() As Char
        Public Modified_Terminal As Short
        Public Posted_Number As Integer
        Public Posted_Date As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> _
        Public Posted_Initials() As Char
        Public Posted_Terminal As Short
        ''' <summary>
        ''' The final eight Doubles run from offset 2052 to 2115, which gives the total of 2116.
        ''' </summary>
        Public CostEx As Double
        Public CostInc As Double
        Public SellEx As Double
        Public SellInc As Double
        Public PercentDiscount As Double
        Public DollarDiscount As Double
        Public PercentMarkupEx As Double
        Public DollarMarkupEx As Double
    End Structure


    ''' <summary>
    ''' 3 bytes, one character per field. The field name Mininum is used as it stands by any code
    ''' that refers to it.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure PlacesType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public Mininum() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public Maximum() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public Current() As Char
    End Structure


    ''' <summary>
    ''' 28 bytes: three Integers, then Quantity and Price as Doubles.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure PurchaseType
        Public SupplierID As Integer
        Public PurchaseNumber As Integer
        Public PurchaseDate As Integer
        Public Quantity As Double
        Public Price As Double
    End Structure


    ''' <summary>
    ''' 22 bytes: a 10-byte heading and three Integer dates. CustomerType holds five of these and
    ''' VehicleType holds ten.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure ReminderType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Heading() As Char
        Public DueDate As Integer
        Public LetterDate As Integer
        Public LifeDate As Integer
    End Structure


    ''' <summary>
    ''' 56 bytes: two Integer dates and six Doubles.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure ReportType
        Public FirstDate As Integer
        Public LastDate As Integer
        Public PurchaseQuantity As Double
        Public PurchaseValue As Double
        Public InvoiceQuantity As Double
        Public InvoiceValue As Double
        Public PreviousInvoiceQuantityRate As Double
        Public PreviousInvoiceValueRate As Double
    End Structure


    ''' <summary>
    ''' 24 bytes: a 10-byte dealer field and an embedded 14-byte MeterDateType.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure SaleType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Dealer() As Char
        Public Meter As MeterDateType
    End Structure


    ''' <summary>
    ''' 20 bytes: PartID plus two 8-byte MeterDateTypeInt values. VehicleType holds twelve, 240
    ''' bytes.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure ServicePartType
        Public PartID As Integer
        Public Last As MeterDateTypeInt
        Public Life As MeterDateTypeInt
    End Structure


    ''' <summary>
    ''' 20 bytes. PartType uses six of these, VehicleType 21, and the two managed structures at the
    ''' end use unsized arrays of them.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure ShortSpecType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Heading() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Text() As Char
    End Structure


    ''' <summary>
    ''' 49 bytes. With pack 1, OrderMultiple starts at offset 17 (12 code + 4 ID + 1 flag) inside
    ''' each entry.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure SupplierType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public Code() As Char
        Public ID As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public OrderFlag() As Char
        Public OrderMultiple As Double
        Public PurchaseNumber As Integer
        Public PurchaseDate As Integer
        Public Quantity As Double
        Public Price As Double
    End Structure


    ''' <summary>
    ''' 21 bytes. With pack 1, Number starts at offset 1, directly after the one-character type.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure TransactionType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public Type() As Char
        Public Number As Integer
        Public TransactionDate As Integer
        Public ID As Integer
        Public Value As Double
    End Structure


    ''' <summary>
    ''' A single 56-character line. VehicleType stores five customer lines and three workshop lines
    ''' of this type.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure VehicleCustomerReportType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=56)> _
        Public Text() As Char
    End Structure


    ''' <summary>
    ''' The record nests several small structures by value, so its size is fixed. Resizing
    ''' ShortSpecType, ReminderType, ServicePartType or MeterDateType changes its total and the
    ''' offsets of later fields.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Public Structure VehicleType
        Public Format As Integer
        Public LockFlag As Short
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public Type() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public Code() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=21)> _
        Public ShortSpec() As ShortSpecType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public LongSpec() As LongSpecType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=5)> _
        Public Info() As InfoType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public Flag() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public OwnerType() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public OwnerCode() As Char
        Public OwnerID As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public PayerType() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public PayerCode() As Char
        Public PayerID As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public TaxClass() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> _
        Public DiscountLevel() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=5)> _
        Public CustomerReport() As VehicleCustomerReportType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=3)> _
        Public WorkshopReport() As VehicleCustomerReportType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Reminder() As ReminderType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public Keyword() As KeywordType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> _
        Public LetterFax() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public LetterAttention() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public LetterGreet() As Char
        Public LetterNumber As Short
        Public LetterDate As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
Public History() As Integer
        Public FirstSale As SaleType
        Public LastSale As SaleType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public WarrantyType() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> _
        Public WarrantyNumber() As Char
        Public WarrantyStart As MeterDateType
        Public WarrantyEnd As MeterDateType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public ServiceVehicleCode() As Char
        Public ServiceVehicleID As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public ServiceMultiplier() As Char
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> _
        Public ServiceQuantity() As Double
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public ServicePart() As ServicePartType
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> _
        Public ServiceJob() As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=5)> _
        Public Guide() As Short
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> _
        Public QuickPart() As Integer
        Public LastService As MeterDateType
        Public NextService As MeterDateType
        Public Created As AuditType
        Public Modified As AuditType
        Public Posted As AuditType
        Public FirstDate As Integer
    End Structure

    ''' <summary>
    ''' Has no StructLayout or MarshalAs attributes, so it has no fixed byte size. Code is a String
    ''' of any length, and the spec arrays take whatever length is assigned. To fill it from a
    ''' VehicleType, the 12-character Code array must be turned into a String.
    ''' </summary>
    Public Structure VehicleType_Short
        Public Code As String
        Public ShortSpec() As ShortSpecType
        Public LongSpec() As LongSpecType
    End Structure

    ''' <summary>
    ''' Like the structure above, it is an ordinary managed value. Copying it copies the ShortSpec
    ''' array reference, not the elements, so both copies share the same ShortSpecType entries.
    ''' </summary>
    Public Structure VehicleType_ShortSpec
        Public Code As String
        Public ShortSpec() As ShortSpecType
        Public CreatedNumber As Integer
        Public OwnerCode As String
    End Structure


End Class
