Option Explicit On 
Option Strict Off

Namespace camt_053_001_02

    ''' <summary>
    ''' Typed lists for the ISO 20022 camt.053.001.02 statement classes. The typing applies only to
    ''' these members: AddRange, or any use through an ArrayList or IList reference, still stores
    ''' other objects, and Item then fails on them.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryParty2Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Returns the argument so a caller can add and fill in an entry in one expression. Nothing
        ''' is stored as it is.
        ''' </summary>
        Public Function Add(ByVal obj As ProprietaryParty2) As ProprietaryParty2
            ' MyBase is required here: this Add shadows ArrayList.Add, so an unqualified Add(obj)
            ' would bind back to this same method and recurse until the stack overflows. ArrayList
            ' appends at position Count, so on a list of 3 the new entry lands at index 3, and the
            ' index ArrayList returns is dropped.
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Appends a new empty ProprietaryParty2 and returns it for the caller to fill in.
        ''' </summary>
        Public Function Add() As ProprietaryParty2
            ' The argument's static type is ProprietaryParty2, so Me.Add binds to the typed
            ' overload above rather than to ArrayList.Add. Each call builds a fresh instance, so
            ' two calls give two separate entries.
            Return Me.Add(New ProprietaryParty2)
        End Function

        ''' <summary>
        ''' Because of Overloads, ArrayList.Insert(Integer, Object) also stays callable. Index may
        ''' range from 0 to Count; outside that range ArrayList throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ProprietaryParty2)
            ' Later entries shift up by one: with A, B, C in the list, Insert(1, X) leaves A, X,
            ' B, C. An index equal to Count appends at the end.
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' ArrayList.Remove drops only the first entry equal to obj and does nothing when none
        ''' matches.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As ProprietaryParty2)
            ' The match uses the Equals of the stored type, so whether a different object with the
            ' same field values counts as equal depends on that type. Entries after the removed
            ' one shift down by one index.
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Overloads with the same single Integer parameter hides ArrayList's Object-typed Item for
        ''' callers holding this class type, so indexing gives a ProprietaryParty2 with no cast at
        ''' the call site.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As ProprietaryParty2
            Get
                ' CType throws InvalidCastException if the slot holds another type. A Nothing
                ' entry comes back as Nothing.
                Return CType(MyBase.Item(index), ProprietaryParty2)
            End Get
            Set(ByVal Value As ProprietaryParty2)
                ' The index must already exist: ArrayList throws for an index equal to Count, so
                ' this setter cannot append.
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules as ProprietaryParty2Collection, for ProprietaryAgent2.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryAgent2Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Declared without Overloads or Shadows, this Add is treated as Shadows and hides every
        ''' ArrayList.Add overload on references typed as this class. Under Option Strict Off, an
        ''' Object argument is then narrowed to ProprietaryAgent2 at run time, and anything else
        ''' throws InvalidCastException.
        ''' </summary>
        Public Function Add(ByVal obj As ProprietaryAgent2) As ProprietaryAgent2
            ' Nothing is accepted: ArrayList stores an empty slot and Count still grows by one.
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Needs ProprietaryAgent2 to have an accessible parameterless constructor. The new entry
        ''' always goes to the end, never to an earlier index.
        ''' </summary>
        Public Function Add() As ProprietaryAgent2
            Return Me.Add(New ProprietaryAgent2)
        End Function

        ''' <summary>
        ''' A negative index, or one greater than Count, throws before anything moves, so a failed
        ''' Insert leaves the list unchanged.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ProprietaryAgent2)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' If the same entry sits in the list twice, one call removes only the lower-indexed copy;
        ''' call Remove again for the second.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As ProprietaryAgent2)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Reading past either end throws: on a list of 2 entries, Item(2) and Item(-1) both raise
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As ProprietaryAgent2
            Get
                Return CType(MyBase.Item(index), ProprietaryAgent2)
            End Get
            Set(ByVal Value As ProprietaryAgent2)
                ' Replaces the entry in place; Count stays the same and the old entry simply
                ' leaves the list.
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for Rate3 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class Rate3Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' EditorBrowsableState.Advanced only hides these classes from IntelliSense when the editor
        ''' is set to hide advanced members; it changes nothing about what compiles or runs.
        ''' </summary>
        Public Function Add(ByVal obj As Rate3) As Rate3
            ' ArrayList does no locking, so Add calls from several threads at once need outside
            ' synchronization around the collection.
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Every call allocates a new Rate3 even when the caller never fills it in, so an unused
        ''' call still leaves an empty entry in the list.
        ''' </summary>
        Public Function Add() As Rate3
            Return Me.Add(New Rate3)
        End Function

        ''' <summary>
        ''' Each entry from index to the end is moved one slot, so inserting at 0 into 1,000 entries
        ''' moves all 1,000; appending with Add moves none.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Rate3)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' The scan starts at index 0 and stops at the first match, so its cost grows with the
        ''' entry's position; a value that is absent is compared with every entry and nothing
        ''' changes.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As Rate3)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Valid indexes run from 0 to Count - 1 for both getter and setter; Count itself is out of
        ''' range for each.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As Rate3
            Get
                Return CType(MyBase.Item(index), Rate3)
            End Get
            Set(ByVal Value As Rate3)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for ChargesInformation6 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ChargesInformation6Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' The return value is the entry, not its position; a caller needing the index reads Count
        ''' - 1 right after the call.
        ''' </summary>
        Public Function Add(ByVal obj As ChargesInformation6) As ChargesInformation6
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Adding while a For Each is walking this list makes the enumerator throw
        ''' InvalidOperationException on its next step; Insert, Remove and the Item setter have the
        ''' same effect.
        ''' </summary>
        Public Function Add() As ChargesInformation6
            Return Me.Add(New ChargesInformation6)
        End Function

        ''' <summary>
        ''' An ArrayList reference can still reach the untyped Insert(Integer, Object), and with
        ''' Option Strict Off an argument typed Object binds to that exact match instead of this
        ''' one, so it is stored without a type check.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ChargesInformation6)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Removal shifts every later entry down, so code that removes while counting up by index
        ''' skips the entry that moved into the freed slot; counting down avoids that.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As ChargesInformation6)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Because the getter casts per read, a wrong-typed entry stored through AddRange or an
        ''' ArrayList reference only fails when its index is read, not when it was stored.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As ChargesInformation6
            Get
                Return CType(MyBase.Item(index), ChargesInformation6)
            End Get
            Set(ByVal Value As ChargesInformation6)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for ProprietaryPrice2 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryPrice2Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' An Add(Nothing) here stores an empty slot, and the getter below later returns Nothing
        ''' for it, so readers must allow for that.
        ''' </summary>
        Public Function Add(ByVal obj As ProprietaryPrice2) As ProprietaryPrice2
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' The new entry's index is the Count before the call: on a list of 4, it lands at index 4.
        ''' </summary>
        Public Function Add() As ProprietaryPrice2
            Return Me.Add(New ProprietaryPrice2)
        End Function

        ''' <summary>
        ''' Insert(Count, obj) acts like Add(obj); on an empty list Insert(0, obj) is valid and
        ''' gives one entry.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ProprietaryPrice2)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' On an empty list, or when no entry matches, this returns quietly with no error and no
        ''' change.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As ProprietaryPrice2)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As ProprietaryPrice2
            Get
                ' The cast only checks the runtime type; a Nothing entry passes through and the
                ' caller must test for it.
                Return CType(MyBase.Item(index), ProprietaryPrice2)
            End Get
            Set(ByVal Value As ProprietaryPrice2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for TransactionInterest2 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TransactionInterest2Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' When Count reaches the internal Capacity, ArrayList moves its entries into a larger
        ''' array before appending, so Add never fails for lack of room short of memory.
        ''' </summary>
        Public Function Add(ByVal obj As TransactionInterest2) As TransactionInterest2
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' This overload and Add(obj) overload each other within the class while both shadow the
        ''' base Add.
        ''' </summary>
        Public Function Add() As TransactionInterest2
            Return Me.Add(New TransactionInterest2)
        End Function

        ''' <summary>
        ''' Position depends only on the index passed; nothing here sorts entries by any field.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As TransactionInterest2)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Passing Nothing removes the first empty slot, if one exists.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As TransactionInterest2)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As TransactionInterest2
            Get
                ' For Each over this collection uses ArrayList's enumerator, which yields Object;
                ' only reads through Item give the typed result directly.
                Return CType(MyBase.Item(index), TransactionInterest2)
            End Get
            Set(ByVal Value As TransactionInterest2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for StructuredRemittanceInformation7 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class StructuredRemittanceInformation7Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Appending is amortized constant time; repeated Add calls keep the entries in call order.
        ''' </summary>
        Public Function Add(ByVal obj As StructuredRemittanceInformation7) As StructuredRemittanceInformation7
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' No fields are set here, so the entry holds whatever defaults
        ''' StructuredRemittanceInformation7 gives a new instance.
        ''' </summary>
        Public Function Add() As StructuredRemittanceInformation7
            Return Me.Add(New StructuredRemittanceInformation7)
        End Function

        ''' <summary>
        ''' For StructuredRemittanceInformation7 entries, Insert(0, x) on P, Q yields x, P, Q.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As StructuredRemittanceInformation7)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As StructuredRemittanceInformation7)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' An index from a previous Count may no longer be valid after a Remove; re-read Count
        ''' before indexing.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As StructuredRemittanceInformation7
            Get
                Return CType(MyBase.Item(index), StructuredRemittanceInformation7)
            End Get
            Set(ByVal Value As StructuredRemittanceInformation7)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for ReportEntry2. ArrayList keeps insertion order, so entries are
    ''' read back in the order they were added or inserted.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReportEntry2Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Entries come back in exactly this call order; nothing here groups or sorts them.
        ''' </summary>
        Public Function Add(ByVal obj As ReportEntry2) As ReportEntry2
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Calling this twice gives two distinct empty entries at Count and Count + 1 of the
        ''' original list.
        ''' </summary>
        Public Function Add() As ReportEntry2
            Return Me.Add(New ReportEntry2)
        End Function

        ''' <summary>
        ''' Insert(0, e) on entries E1, E2 gives e, E1, E2: the position follows the call alone.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ReportEntry2)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Removing an entry renumbers the ones after it, so an index saved before the call may
        ''' then point at a different entry.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As ReportEntry2)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As ReportEntry2
            Get
                ' The index is the position in insertion order: Item(0) is the first entry added
                ' unless an Insert placed another before it.
                Return CType(MyBase.Item(index), ReportEntry2)
            End Get
            Set(ByVal Value As ReportEntry2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for EntryDetails1 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class EntryDetails1Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' The argument is stored as given, Nothing included; no field of the entry is checked.
        ''' </summary>
        Public Function Add(ByVal obj As EntryDetails1) As EntryDetails1
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Adds at the end only; to place the new entry elsewhere, build it and pass it to Insert.
        ''' </summary>
        Public Function Add() As EntryDetails1
            Return Me.Add(New EntryDetails1)
        End Function

        ''' <summary>
        ''' An index past Count throws ArgumentOutOfRangeException even by one: on 3 entries,
        ''' Insert(4, x) fails while Insert(3, x) appends.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As EntryDetails1)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As EntryDetails1)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Overloads here hides only the base Item with a matching Integer parameter; a caller
        ''' holding an ArrayList reference still gets the untyped Item returning Object.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As EntryDetails1
            Get
                Return CType(MyBase.Item(index), EntryDetails1)
            End Get
            Set(ByVal Value As EntryDetails1)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for TaxRecordDetails1 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxRecordDetails1Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Count rises by exactly one per call, duplicates included; the same TaxRecordDetails1
        ''' added twice occupies two indexes.
        ''' </summary>
        Public Function Add(ByVal obj As TaxRecordDetails1) As TaxRecordDetails1
            MyBase.Add(obj)
            Return obj
        End Function

        Public Function Add() As TaxRecordDetails1
            Return Me.Add(New TaxRecordDetails1)
        End Function

        ''' <summary>
        ''' Index 0 up to Count is valid; later entries move up by one.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As TaxRecordDetails1)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As TaxRecordDetails1)
            ' Of two equal entries only the first is removed, so a value added twice needs two
            ' calls to leave the list.
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As TaxRecordDetails1
            Get
                Return CType(MyBase.Item(index), TaxRecordDetails1)
            End Get
            Set(ByVal Value As TaxRecordDetails1)
                ' The setter never grows the list; to append, use Add or Insert(Count, x).
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for AccountInterest2 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AccountInterest2Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Appending leaves every earlier index unchanged, unlike Insert and Remove, which renumber
        ''' later entries.
        ''' </summary>
        Public Function Add(ByVal obj As AccountInterest2) As AccountInterest2
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Adds a fresh default AccountInterest2 at the end and returns that same instance.
        ''' </summary>
        Public Function Add() As AccountInterest2
            Return Me.Add(New AccountInterest2)
        End Function

        ''' <summary>
        ''' Inserting at index 0 into 3 entries puts the new one first and moves the old ones to
        ''' indexes 1 to 3.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountInterest2)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As AccountInterest2)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As AccountInterest2
            Get
                ' Item(Count - 1) reads the most recently appended entry, unless a later Insert or
                ' Remove moved it.
                Return CType(MyBase.Item(index), AccountInterest2)
            End Get
            Set(ByVal Value As AccountInterest2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds plain strings, so there is no parameterless Add; String has no public parameterless
    ''' constructor.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AdrLineCollection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Strings are stored as given, so Add("x") twice keeps two equal entries and Nothing is
        ''' kept as an empty slot.
        ''' </summary>
        Public Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' With a String argument this typed Insert is chosen; an argument typed Object can still
        ''' bind to ArrayList's own Insert.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' String equality is by content, ordinal and case-sensitive: with "A", "b", "a",
        ''' Remove("a") drops index 2 only, and with two "A" entries the first one goes.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As String
            Get
                ' Under Option Strict Off, CType to String converts rather than rejects. A boxed
                ' number stored through ArrayList, say 12, comes back as "12".
                Return CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                ' Replacing keeps the count and order; setting Nothing leaves an empty slot there.
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for DocumentAdjustment1 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class DocumentAdjustment1Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Same append path as the other typed lists; the DocumentAdjustment1 given is the one
        ''' returned.
        ''' </summary>
        Public Function Add(ByVal obj As DocumentAdjustment1) As DocumentAdjustment1
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Needs DocumentAdjustment1 to have an accessible parameterless constructor.
        ''' </summary>
        Public Function Add() As DocumentAdjustment1
            Return Me.Add(New DocumentAdjustment1)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As DocumentAdjustment1)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' A match is found only through the Equals of DocumentAdjustment1; absent values leave the
        ''' list alone.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As DocumentAdjustment1)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As DocumentAdjustment1
            Get
                Return CType(MyBase.Item(index), DocumentAdjustment1)
            End Get
            Set(ByVal Value As DocumentAdjustment1)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for CashBalance3 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashBalance3Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Each CashBalance3 is kept in call order, so its position reflects when it was added.
        ''' </summary>
        Public Function Add(ByVal obj As CashBalance3) As CashBalance3
            MyBase.Add(obj)
            Return obj
        End Function

        Public Function Add() As CashBalance3
            Return Me.Add(New CashBalance3)
        End Function

        ''' <summary>
        ''' Insert(1, b) on A, C gives A, b, C.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As CashBalance3)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As CashBalance3)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Reading index 0 on an empty list throws ArgumentOutOfRangeException, so check Count
        ''' first.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As CashBalance3
            Get
                Return CType(MyBase.Item(index), CashBalance3)
            End Get
            Set(ByVal Value As CashBalance3)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for ProprietaryDate2 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryDate2Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Duplicates are allowed; nothing checks whether an equal ProprietaryDate2 is already
        ''' present.
        ''' </summary>
        Public Function Add(ByVal obj As ProprietaryDate2) As ProprietaryDate2
            MyBase.Add(obj)
            Return obj
        End Function

        Public Function Add() As ProprietaryDate2
            Return Me.Add(New ProprietaryDate2)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ProprietaryDate2)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As ProprietaryDate2)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' The getter casts on each read; a wrong-typed entry stored elsewhere fails here with
        ''' InvalidCastException.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As ProprietaryDate2
            Get
                Return CType(MyBase.Item(index), ProprietaryDate2)
            End Get
            Set(ByVal Value As ProprietaryDate2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' String list with the same rules as AdrLineCollection, including no parameterless Add.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AddtlRmtInfCollection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' String entries keep the order of calls; the list does not trim, merge or split them.
        ''' </summary>
        Public Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Matching is case-sensitive and by content, so Remove("abc") leaves an "ABC" entry in
        ''' place.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As String
            Get
                ' A Nothing entry reads back as Nothing, not as "".
                Return CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for ReferredDocumentInformation3 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReferredDocumentInformation3Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Returns its argument, so a caller can store the same reference in a variable while
        ''' adding it.
        ''' </summary>
        Public Function Add(ByVal obj As ReferredDocumentInformation3) As ReferredDocumentInformation3
            MyBase.Add(obj)
            Return obj
        End Function

        Public Function Add() As ReferredDocumentInformation3
            Return Me.Add(New ReferredDocumentInformation3)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ReferredDocumentInformation3)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Only the first matching entry is dropped; later entries move down by one index.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As ReferredDocumentInformation3)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Valid indexes are 0 to Count - 1; any other index throws ArgumentOutOfRangeException.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As ReferredDocumentInformation3
            Get
                Return CType(MyBase.Item(index), ReferredDocumentInformation3)
            End Get
            Set(ByVal Value As ReferredDocumentInformation3)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' String list with the same rules as AdrLineCollection.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AddtlInfCollection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' A Nothing argument is stored as an empty slot, and Count still grows by one.
        ''' </summary>
        Public Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Under Option Strict Off, an entry of another type stored through ArrayList is converted
        ''' to text on read rather than rejected.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As String
            Get
                Return CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for AmountAndCurrencyExchangeDetails4 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountAndCurrencyExchangeDetails4Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Each call appends exactly one AmountAndCurrencyExchangeDetails4, keeping call order.
        ''' </summary>
        Public Function Add(ByVal obj As AmountAndCurrencyExchangeDetails4) As AmountAndCurrencyExchangeDetails4
            MyBase.Add(obj)
            Return obj
        End Function

        Public Function Add() As AmountAndCurrencyExchangeDetails4
            Return Me.Add(New AmountAndCurrencyExchangeDetails4)
        End Function

        ''' <summary>
        ''' An index outside 0 to Count throws and leaves the list unchanged.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AmountAndCurrencyExchangeDetails4)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As AmountAndCurrencyExchangeDetails4)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As AmountAndCurrencyExchangeDetails4
            Get
                Return CType(MyBase.Item(index), AmountAndCurrencyExchangeDetails4)
            End Get
            Set(ByVal Value As AmountAndCurrencyExchangeDetails4)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for GenericPersonIdentification1 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class GenericPersonIdentification1Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Adding the same GenericPersonIdentification1 again stores a second reference to it.
        ''' </summary>
        Public Function Add(ByVal obj As GenericPersonIdentification1) As GenericPersonIdentification1
            MyBase.Add(obj)
            Return obj
        End Function

        Public Function Add() As GenericPersonIdentification1
            Return Me.Add(New GenericPersonIdentification1)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As GenericPersonIdentification1)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Removing an entry that is absent does nothing and raises no error.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As GenericPersonIdentification1)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As GenericPersonIdentification1
            Get
                Return CType(MyBase.Item(index), GenericPersonIdentification1)
            End Get
            Set(ByVal Value As GenericPersonIdentification1)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for TaxRecord1 entries.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxRecord1Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' Every TaxRecord1 passed is kept in the order of the calls.
        ''' </summary>
        Public Function Add(ByVal obj As TaxRecord1) As TaxRecord1
            MyBase.Add(obj)
            Return obj
        End Function

        Public Function Add() As TaxRecord1
            Return Me.Add(New TaxRecord1)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As TaxRecord1)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As TaxRecord1)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Item(i) for i from 0 to Count - 1 visits the entries in list order.
        ''' </summary>
        Default Public Overloads Property Item(ByVal index As Integer) As TaxRecord1
            Get
                Return CType(MyBase.Item(index), TaxRecord1)
            End Get
            Set(ByVal Value As TaxRecord1)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same typed-list rules, for AccountStatement2. Statements are read back in the order they
    ''' were added or inserted.
    ''' </summary>
    <Serializable(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AccountStatement2Collection
        Inherits System.Collections.ArrayList
        ''' <summary>
        ''' The class's Serializable mark covers the list itself; serializing it with a formatter
        ''' also walks every stored entry, which fails unless each entry's type is serializable too.
        ''' </summary>
        Public Function Add(ByVal obj As AccountStatement2) As AccountStatement2
            MyBase.Add(obj)
            Return obj
        End Function

        Public Function Add() As AccountStatement2
            Return Me.Add(New AccountStatement2)
        End Function

        ''' <summary>
        ''' Insert(0, s) puts a statement before all existing ones, and they move up one index.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AccountStatement2)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As AccountStatement2)
            MyBase.Remove(obj)
        End Sub

        Default Public Overloads Property Item(ByVal index As Integer) As AccountStatement2
            Get
                ' Item(0) is the first statement in list order; on an empty list it throws.
                Return CType(MyBase.Item(index), AccountStatement2)
            End Get
            Set(ByVal Value As AccountStatement2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

End Namespace
