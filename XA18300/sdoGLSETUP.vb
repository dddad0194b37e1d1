' Defines a typed record with 82 bound fields and exposes two module-level instances of it to the
' rest of the project. The values are not kept in fields of this class but are stored and fetched
' through the inherited GetPropertyValue and SetPropertyValue calls. Each property getter asks the
' base object for the value under a string key and converts the returned Object with CType to the
' declared type. Each setter hands the value back under the same key. The DataBinding attributes
' give every field a position from 0 to 81 and, for strings, a declared width. Two of the fields
' are fixed-size arrays that can be reached one element at a time or as a whole. No property runs
' logic of its own, so any storage or checking behaviour is inherited rather than written here.
Option Strict Off
Option Explicit On

Imports Solomon.Kernel

''' <summary>
''' Module members are shared and can be used anywhere in the project without the sdoGLSETUP
''' qualifier, so the two instances declared at the bottom act as project-wide variables rather than
''' per-form or per-call objects.
''' </summary>
Module sdoGLSETUP

#Region "Data Type: GLSetup"
''' <summary>
''' The class declares no fields of its own; the inherited SolomonDataObject holds every value. The
''' PropertyIndex numbers run from 0 to 81 in the order the properties appear, with no gaps or
''' repeats. A new field should take the next free index, and its getter and setter should pass the
''' same string key, matching the property name as every existing property does.
''' </summary>
Public Class GLSetup
    Inherits SolomonDataObject

    '--- Public Property Declarations
<DataBinding(PropertyIndex:=0, StringSize:=30)> Public Property Addr1() As String
        Get
            ' CType converts the Object returned by the base class to a String; if the base
            ' returns Nothing, the result is Nothing, and a stored value that cannot be converted
            ' raises InvalidCastException at run time.
            Return CType( GetPropertyValue("Addr1"), String)
        End Get
        Set(Value As String)
            ' The key passed here must be spelled exactly as in the getter, because the string
            ' literal is the only thing pairing a write with the later read.
            SetPropertyValue("Addr1", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=1, StringSize:=30)> Public Property Addr2() As String
        Get
            Return CType( GetPropertyValue("Addr2"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("Addr2", Value)
        End Set
    End Property

''' <summary>
''' A declared width of 1, shared by AutoPost, AutoRef and AutoRevOpt below, describes a
''' single-character code in the binding; the property itself accepts any String, since nothing in
''' this class checks the length.
''' </summary>
<DataBinding(PropertyIndex:=2, StringSize:=1)> Public Property AllowPostOpt() As String
        Get
            Return CType( GetPropertyValue("AllowPostOpt"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("AllowPostOpt", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=3)> Public Property AutoBatRpt() As Short
        Get
            ' If the base returns Nothing, CType(Nothing, Short) yields 0 rather than failing, so
            ' an unset value reads as 0. A stored number outside -32768 to 32767 throws an
            ' OverflowException here instead of being truncated.
            Return CType( GetPropertyValue("AutoBatRpt"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("AutoBatRpt", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=4, StringSize:=1)> Public Property AutoPost() As String
        Get
            Return CType( GetPropertyValue("AutoPost"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("AutoPost", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=5, StringSize:=1)> Public Property AutoRef() As String
        Get
            Return CType( GetPropertyValue("AutoRef"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("AutoRef", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=6, StringSize:=1)> Public Property AutoRevOpt() As String
        Get
            Return CType( GetPropertyValue("AutoRevOpt"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("AutoRevOpt", Value)
        End Set
    End Property

''' <summary>
''' The declared width is 4, and BudgetYear and PSC share that width; numeric-looking properties
''' like these are still typed as String, so callers compare them as text.
''' </summary>
<DataBinding(PropertyIndex:=7, StringSize:=4)> Public Property BaseCuryId() As String
        Get
            Return CType( GetPropertyValue("BaseCuryId"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("BaseCuryId", Value)
        End Set
    End Property

''' <summary>
''' At width 150, this is one of the three widest string fields, after Zp at 256 and ModPriorPost at
''' 180.
''' </summary>
<DataBinding(PropertyIndex:=8, StringSize:=150)> Public Property BatCntrlByMod() As String
        Get
            Return CType( GetPropertyValue("BatCntrlByMod"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("BatCntrlByMod", Value)
        End Set
    End Property

''' <summary>
''' Typed as Short, unlike BudgetYear just below, which is a four-wide String, so code that moves a
''' year between the two must convert it explicitly.
''' </summary>
<DataBinding(PropertyIndex:=9)> Public Property BegFiscalYr() As Short
        Get
            Return CType( GetPropertyValue("BegFiscalYr"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("BegFiscalYr", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=10, StringSize:=10)> Public Property BudgetLedgerID() As String
        Get
            Return CType( GetPropertyValue("BudgetLedgerID"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("BudgetLedgerID", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=11, StringSize:=50)> Public Property BudgetSpreadDir() As String
        Get
            Return CType( GetPropertyValue("BudgetSpreadDir"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("BudgetSpreadDir", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=12, StringSize:=1)> Public Property BudgetSpreadType() As String
        Get
            Return CType( GetPropertyValue("BudgetSpreadType"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("BudgetSpreadType", Value)
        End Set
    End Property

''' <summary>
''' In the indexed form, the DataArray attribute gives dimension 0 an upper bound of 7, and the
''' getter passes index0 to the base so that only one element comes back. Because index0 is a Short,
''' an Integer index from the caller is narrowed on the way in.
''' </summary>
<DataBinding(PropertyIndex:=13, StringSize:=1), DataArray(Dimension:=0, UpperBound:=7)> Public Property BudgetSubSeg(index0 As Short) As String
        Get
            Return CType(GetPropertyValue("BudgetSubSeg", index0), String)
        End Get
        Set(Value As String)
            ' The setter puts the value before the index, which is the reverse of the getter's
            ' argument order; a new array property must keep this order.
            SetPropertyValue("BudgetSubSeg", Value, index0)
        End Set
    End Property

    ''' <summary>
    ''' This whole-array form has no DataBinding attribute of its own. DataArrayPropertyOverload
    ''' ties it to the BudgetSubSeg field declared above, so the field still takes only
    ''' PropertyIndex 13, and BudgetYear continues at 14.
    ''' </summary>
    <DataArrayPropertyOverload(PropertyName:="BudgetSubSeg")> Public Property BudgetSubSeg() As String()
        Get
            ' The CType to String() works only if the stored object is a String array; when the
            ' base returns Nothing, the caller gets Nothing, so check the result before indexing
            ' it.
            Return CType(GetPropertyValue("BudgetSubSeg"), String())
        End Get
        Set(Value() As String)
            ' Hands the whole array to the base in one call, under the same key the indexed setter
            ' uses, so both forms read and write the same named value.
            SetPropertyValue("BudgetSubSeg", Value)
        End Set
    End Property
<DataBinding(PropertyIndex:=14, StringSize:=4)> Public Property BudgetYear() As String
        Get
            Return CType( GetPropertyValue("BudgetYear"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("BudgetYear", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=15)> Public Property Central_Cash_Cntl() As Short
        Get
            Return CType( GetPropertyValue("Central_Cash_Cntl"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("Central_Cash_Cntl", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=16)> Public Property ChngNbrPer() As Short
        Get
            Return CType( GetPropertyValue("ChngNbrPer"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("ChngNbrPer", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=17, StringSize:=30)> Public Property City() As String
        Get
            Return CType( GetPropertyValue("City"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("City", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=18, StringSize:=1)> Public Property COAOrder() As String
        Get
            Return CType( GetPropertyValue("COAOrder"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("COAOrder", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=19, StringSize:=3)> Public Property Country() As String
        Get
            Return CType( GetPropertyValue("Country"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("Country", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=20, StringSize:=10)> Public Property CpnyId() As String
        Get
            Return CType( GetPropertyValue("CpnyId"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("CpnyId", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=21, StringSize:=30)> Public Property CpnyName() As String
        Get
            Return CType( GetPropertyValue("CpnyName"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("CpnyName", Value)
        End Set
    End Property

''' <summary>
''' Stored and returned as an Integer, not a Date, so callers receive a number and must do any date
''' conversion themselves; LUpd_DateTime follows the same pattern.
''' </summary>
<DataBinding(PropertyIndex:=22)> Public Property Crtd_DateTime() As Integer
        Get
            Return CType( GetPropertyValue("Crtd_DateTime"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("Crtd_DateTime", Value)
        End Set
    End Property

''' <summary>
''' Crtd_Prog (width 8) and Crtd_User (width 10) pair with LUpd_Prog and LUpd_User below, which
''' declare the same widths, so a value can move between a Crtd_ field and its LUpd_ counterpart
''' without any change in declared size.
''' </summary>
<DataBinding(PropertyIndex:=23, StringSize:=8)> Public Property Crtd_Prog() As String
        Get
            Return CType( GetPropertyValue("Crtd_Prog"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("Crtd_Prog", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=24, StringSize:=10)> Public Property Crtd_User() As String
        Get
            Return CType( GetPropertyValue("Crtd_User"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("Crtd_User", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=25)> Public Property EditInit() As Short
        Get
            Return CType( GetPropertyValue("EditInit"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("EditInit", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=26, StringSize:=12)> Public Property EmplId() As String
        Get
            Return CType( GetPropertyValue("EmplId"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("EmplId", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=27, StringSize:=30)> Public Property Fax() As String
        Get
            Return CType( GetPropertyValue("Fax"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("Fax", Value)
        End Set
    End Property

''' <summary>
''' Follows the same two-property pattern as BudgetSubSeg but with an upper bound of 11, so the
''' declared indexes run from 0 to 11. The attribute gives a width of 2 on the array field.
''' </summary>
<DataBinding(PropertyIndex:=28, StringSize:=2), DataArray(Dimension:=0, UpperBound:=11)> Public Property FiscalPerEnd(index0 As Short) As String
        Get
            Return CType(GetPropertyValue("FiscalPerEnd", index0), String)
        End Get
        Set(Value As String)
            ' The index is passed after the value here too. An index above 32767 fails when it is
            ' narrowed to Short, before the base class sees it.
            SetPropertyValue("FiscalPerEnd", Value, index0)
        End Set
    End Property

    ''' <summary>
    ''' The whole-array overload for FiscalPerEnd uses the same key, and the field keeps the single
    ''' PropertyIndex 28; Init resumes the sequence at 29.
    ''' </summary>
    <DataArrayPropertyOverload(PropertyName:="FiscalPerEnd")> Public Property FiscalPerEnd() As String()
        Get
            Return CType(GetPropertyValue("FiscalPerEnd"), String())
        End Get
        Set(Value() As String)
            SetPropertyValue("FiscalPerEnd", Value)
        End Set
    End Property
<DataBinding(PropertyIndex:=29)> Public Property Init() As Short
        Get
            Return CType( GetPropertyValue("Init"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("Init", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=30, StringSize:=10)> Public Property LastBatNbr() As String
        Get
            Return CType( GetPropertyValue("LastBatNbr"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("LastBatNbr", Value)
        End Set
    End Property

''' <summary>
''' Shares width 6 with PerNbr, so a value can be copied between the two without a change in
''' declared size.
''' </summary>
<DataBinding(PropertyIndex:=31, StringSize:=6)> Public Property LastClosePerNbr() As String
        Get
            Return CType( GetPropertyValue("LastClosePerNbr"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("LastClosePerNbr", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=32, StringSize:=10)> Public Property LedgerID() As String
        Get
            Return CType( GetPropertyValue("LedgerID"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("LedgerID", Value)
        End Set
    End Property

''' <summary>
''' The last-update stamp uses the same Integer representation as Crtd_DateTime, so the two can be
''' compared as numbers without any conversion.
''' </summary>
<DataBinding(PropertyIndex:=33)> Public Property LUpd_DateTime() As Integer
        Get
            Return CType( GetPropertyValue("LUpd_DateTime"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("LUpd_DateTime", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=34, StringSize:=8)> Public Property LUpd_Prog() As String
        Get
            Return CType( GetPropertyValue("LUpd_Prog"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("LUpd_Prog", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=35, StringSize:=10)> Public Property LUpd_User() As String
        Get
            Return CType( GetPropertyValue("LUpd_User"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("LUpd_User", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=36)> Public Property Master_Fed_ID() As Integer
        Get
            Return CType( GetPropertyValue("Master_Fed_ID"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("Master_Fed_ID", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=37)> Public Property MCActive() As Short
        Get
            Return CType( GetPropertyValue("MCActive"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("MCActive", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=38)> Public Property MCuryBatRpt() As Short
        Get
            Return CType( GetPropertyValue("MCuryBatRpt"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("MCuryBatRpt", Value)
        End Set
    End Property

''' <summary>
''' At a declared width of 180, this is the second widest string field in the record, after Zp.
''' </summary>
<DataBinding(PropertyIndex:=39, StringSize:=180)> Public Property ModPriorPost() As String
        Get
            Return CType( GetPropertyValue("ModPriorPost"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("ModPriorPost", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=40)> Public Property Mult_Cpny_Db() As Short
        Get
            Return CType( GetPropertyValue("Mult_Cpny_Db"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("Mult_Cpny_Db", Value)
        End Set
    End Property

''' <summary>
''' NbrPer and ChngNbrPer are both Short, so the zero-on-Nothing and overflow behaviour of the Short
''' getters applies to each.
''' </summary>
<DataBinding(PropertyIndex:=41)> Public Property NbrPer() As Short
        Get
            Return CType( GetPropertyValue("NbrPer"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("NbrPer", Value)
        End Set
    End Property

''' <summary>
''' Integer getters convert the same way as the Short ones: Nothing reads as 0, and a value that
''' cannot be converted throws.
''' </summary>
<DataBinding(PropertyIndex:=42)> Public Property NoteID() As Integer
        Get
            Return CType( GetPropertyValue("NoteID"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("NoteID", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=43, StringSize:=6)> Public Property PerNbr() As String
        Get
            Return CType( GetPropertyValue("PerNbr"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("PerNbr", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=44)> Public Property PerRetHist() As Short
        Get
            Return CType( GetPropertyValue("PerRetHist"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("PerRetHist", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=45)> Public Property PerRetModTran() As Short
        Get
            Return CType( GetPropertyValue("PerRetModTran"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("PerRetModTran", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=46)> Public Property PerRetTran() As Short
        Get
            Return CType( GetPropertyValue("PerRetTran"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("PerRetTran", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=47, StringSize:=30)> Public Property Phone() As String
        Get
            Return CType( GetPropertyValue("Phone"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("Phone", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=48)> Public Property PriorYearPost() As Short
        Get
            Return CType( GetPropertyValue("PriorYearPost"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("PriorYearPost", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=49, StringSize:=4)> Public Property PSC() As String
        Get
            Return CType( GetPropertyValue("PSC"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("PSC", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=50, StringSize:=10)> Public Property RetEarnAcct() As String
        Get
            Return CType( GetPropertyValue("RetEarnAcct"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("RetEarnAcct", Value)
        End Set
    End Property

''' <summary>
''' S4Future01 through S4Future12 come in a fixed type pattern: two Strings of width 30, four
''' Doubles, four Integers and two Strings of width 10. Changing a type here also changes what the
''' CType in its getter accepts.
''' </summary>
<DataBinding(PropertyIndex:=51, StringSize:=30)> Public Property S4Future01() As String
        Get
            Return CType( GetPropertyValue("S4Future01"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("S4Future01", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=52, StringSize:=30)> Public Property S4Future02() As String
        Get
            Return CType( GetPropertyValue("S4Future02"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("S4Future02", Value)
        End Set
    End Property

''' <summary>
''' CType to Double accepts any stored numeric value and reads Nothing as 0; a stored String that
''' does not parse as a number throws instead.
''' </summary>
<DataBinding(PropertyIndex:=53)> Public Property S4Future03() As Double
        Get
            Return CType( GetPropertyValue("S4Future03"), Double)
        End Get
        Set(Value As Double)
            SetPropertyValue("S4Future03", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=54)> Public Property S4Future04() As Double
        Get
            Return CType( GetPropertyValue("S4Future04"), Double)
        End Get
        Set(Value As Double)
            SetPropertyValue("S4Future04", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=55)> Public Property S4Future05() As Double
        Get
            Return CType( GetPropertyValue("S4Future05"), Double)
        End Get
        Set(Value As Double)
            SetPropertyValue("S4Future05", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=56)> Public Property S4Future06() As Double
        Get
            Return CType( GetPropertyValue("S4Future06"), Double)
        End Get
        Set(Value As Double)
            SetPropertyValue("S4Future06", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=57)> Public Property S4Future07() As Integer
        Get
            Return CType( GetPropertyValue("S4Future07"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("S4Future07", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=58)> Public Property S4Future08() As Integer
        Get
            Return CType( GetPropertyValue("S4Future08"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("S4Future08", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=59)> Public Property S4Future09() As Integer
        Get
            Return CType( GetPropertyValue("S4Future09"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("S4Future09", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=60)> Public Property S4Future10() As Integer
        Get
            Return CType( GetPropertyValue("S4Future10"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("S4Future10", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=61, StringSize:=10)> Public Property S4Future11() As String
        Get
            Return CType( GetPropertyValue("S4Future11"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("S4Future11", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=62, StringSize:=10)> Public Property S4Future12() As String
        Get
            Return CType( GetPropertyValue("S4Future12"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("S4Future12", Value)
        End Set
    End Property

''' <summary>
''' The declared width of 2 is the same width given to SubAcctSeg and to each FiscalPerEnd element.
''' </summary>
<DataBinding(PropertyIndex:=63, StringSize:=2)> Public Property SetupId() As String
        Get
            Return CType( GetPropertyValue("SetupId"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("SetupId", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=64, StringSize:=3)> Public Property State() As String
        Get
            Return CType( GetPropertyValue("State"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("State", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=65, StringSize:=2)> Public Property SubAcctSeg() As String
        Get
            Return CType( GetPropertyValue("SubAcctSeg"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("SubAcctSeg", Value)
        End Set
    End Property

''' <summary>
''' One of the few Integer fields outside the date stamps, the S4Future block and the User block, so
''' it is read with the Integer conversion rules rather than the Short ones.
''' </summary>
<DataBinding(PropertyIndex:=66)> Public Property SummPostYCntr() As Integer
        Get
            Return CType( GetPropertyValue("SummPostYCntr"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("SummPostYCntr", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=67)> Public Property UpdateCA() As Short
        Get
            Return CType( GetPropertyValue("UpdateCA"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("UpdateCA", Value)
        End Set
    End Property

''' <summary>
''' User1 through User8 repeat the mixed-type shape of the S4Future block in a smaller form: two
''' Strings of width 30, two Doubles, two Strings of width 10 and two Integers.
''' </summary>
<DataBinding(PropertyIndex:=68, StringSize:=30)> Public Property User1() As String
        Get
            Return CType( GetPropertyValue("User1"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("User1", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=69, StringSize:=30)> Public Property User2() As String
        Get
            Return CType( GetPropertyValue("User2"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("User2", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=70)> Public Property User3() As Double
        Get
            Return CType( GetPropertyValue("User3"), Double)
        End Get
        Set(Value As Double)
            SetPropertyValue("User3", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=71)> Public Property User4() As Double
        Get
            Return CType( GetPropertyValue("User4"), Double)
        End Get
        Set(Value As Double)
            SetPropertyValue("User4", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=72, StringSize:=10)> Public Property User5() As String
        Get
            Return CType( GetPropertyValue("User5"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("User5", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=73, StringSize:=10)> Public Property User6() As String
        Get
            Return CType( GetPropertyValue("User6"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("User6", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=74)> Public Property User7() As Integer
        Get
            Return CType( GetPropertyValue("User7"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("User7", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=75)> Public Property User8() As Integer
        Get
            Return CType( GetPropertyValue("User8"), Integer)
        End Get
        Set(Value As Integer)
            SetPropertyValue("User8", Value)
        End Set
    End Property

''' <summary>
''' ValidateAcctSub and ValidateAtPosting are adjacent Short fields with consecutive indexes 76 and
''' 77, so reordering them would also mean renumbering.
''' </summary>
<DataBinding(PropertyIndex:=76)> Public Property ValidateAcctSub() As Short
        Get
            Return CType( GetPropertyValue("ValidateAcctSub"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("ValidateAcctSub", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=77)> Public Property ValidateAtPosting() As Short
        Get
            Return CType( GetPropertyValue("ValidateAtPosting"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("ValidateAtPosting", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=78, StringSize:=10)> Public Property YtdNetIncAcct() As String
        Get
            Return CType( GetPropertyValue("YtdNetIncAcct"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("YtdNetIncAcct", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=79)> Public Property ZCount() As Short
        Get
            Return CType( GetPropertyValue("ZCount"), Short)
        End Get
        Set(Value As Short)
            SetPropertyValue("ZCount", Value)
        End Set
    End Property

<DataBinding(PropertyIndex:=80, StringSize:=10)> Public Property Zip() As String
        Get
            Return CType( GetPropertyValue("Zip"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("Zip", Value)
        End Set
    End Property

''' <summary>
''' This is the last bound field: PropertyIndex 81 is the highest in the class, and Zp has the
''' largest declared width, 256.
''' </summary>
<DataBinding(PropertyIndex:=81, StringSize:=256)> Public Property Zp() As String
        Get
            Return CType( GetPropertyValue("Zp"), String)
        End Get
        Set(Value As String)
            SetPropertyValue("Zp", Value)
        End Set
    End Property

 
End Class     'GLSetup


#End Region

#Region "Public Variable Declarations"
''' <summary>
''' The two instances are created separately with New when the module is initialized. Nothing in
''' this file links them, so a value set on one is not seen through the other unless code copies it.
''' </summary>
Public bGLSetup As New GLSetup
''' <summary>
''' As module fields, both instances live for the rest of the application and can be read, changed
''' or replaced by any code in the project. A caller should not assume either one still holds what
''' it last wrote if other code also uses it.
''' </summary>
Public nGLSetup As New GLSetup

#End Region

End Module
