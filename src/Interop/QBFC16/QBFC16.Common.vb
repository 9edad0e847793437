Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' IAddress carries eleven postal fields, and every one is a read-only property returning an
    ''' IQBStringType holder. A caller therefore fills an address by calling SetValue or SetAsString
    ''' on the returned holder, never by assigning the property itself.
    ''' </summary>
    Public Interface IAddress
        Inherits IQBBase

        ReadOnly Property Addr1 As IQBStringType
        ReadOnly Property Addr2 As IQBStringType
        ReadOnly Property Addr3 As IQBStringType
        ReadOnly Property Addr4 As IQBStringType
        ReadOnly Property Addr5 As IQBStringType
        ReadOnly Property City As IQBStringType
        ReadOnly Property Country As IQBStringType
        ReadOnly Property Note As IQBStringType
        ReadOnly Property PostalCode As IQBStringType
        ReadOnly Property Province As IQBStringType
        ReadOnly Property State As IQBStringType
    End Interface

    ''' <summary>
    ''' Entries come back as plain strings through GetAtAsString rather than as holder objects, so
    ''' reading this list needs no further GetValue call; Count bounds the index passed in.
    ''' </summary>
    Public Interface IENAssignToObjectList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAtAsString(index As Integer) As String
    End Interface

    ''' <summary>
    ''' Each field of a linked transaction is a holder. LinkType and TxnType holders declare only
    ''' GetAsString, so those two values can be read only as text, not as enum members.
    ''' </summary>
    Public Interface ILinkedTxn
        Inherits IQBBase

        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property LinkType As IQBENLinkTypeType
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property TxnType As IQBENTxnTypeType
    End Interface

    ''' <summary>
    ''' Count and GetAt together are the only way to walk the linked transactions; the list declares
    ''' no add or remove.
    ''' </summary>
    Public Interface ILinkedTxnList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ILinkedTxn
    End Interface

    ''' <summary>
    ''' A reference names a record either by ListID or by FullName. Unlike the plain records, it
    ''' also exposes GetMaxLength and GetMaxLengthByEdition directly on the reference.
    ''' </summary>
    Public Interface IQBBaseRef
        Inherits IQBBase

        ReadOnly Property FullName As IQBStringType
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        ReadOnly Property ListID As IQBIDType
    End Interface

    ''' <summary>
    ''' IShipToAddress is not interchangeable with IAddress: it has four address lines instead of
    ''' five, no Note or Province, and adds Name plus a DefaultShipTo flag held in an IQBBoolType.
    ''' </summary>
    Public Interface IShipToAddress
        Inherits IQBBase

        ReadOnly Property Addr1 As IQBStringType
        ReadOnly Property Addr2 As IQBStringType
        ReadOnly Property Addr3 As IQBStringType
        ReadOnly Property Addr4 As IQBStringType
        ReadOnly Property City As IQBStringType
        ReadOnly Property Country As IQBStringType
        ReadOnly Property DefaultShipTo As IQBBoolType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property PostalCode As IQBStringType
        ReadOnly Property State As IQBStringType
    End Interface

    Public Interface IShipToAddressList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IShipToAddress
    End Interface

    ''' <summary>
    ''' Values enter only through Add or AddAsString, and no Count or GetAt is declared, so a string
    ''' list cannot be read back through these members. Its MatchCriterion holder declares only
    ''' SetValue.
    ''' </summary>
    Public Interface IStringList
        Inherits IQBBase

        Sub Add(value As String)
        Sub AddAsString(value As String)
        ReadOnly Property MatchCriterion As IQBENMatchCriterionType
    End Interface
End Namespace
