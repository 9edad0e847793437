Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' The element type that IDataExtList.Append returns; a custom field on an added line is
    ''' described by setting its name, value and owner holders.
    ''' </summary>
    Public Interface IDataExt
        Inherits IQBBase

        ReadOnly Property DataExtName As IQBStringType
        ReadOnly Property DataExtValue As IQBStringType
        ReadOnly Property OwnerID As IQBIDType
    End Interface

    ''' <summary>
    ''' A stand-alone custom-field add names its target through ORListTxnWithMacro. That leads to
    ''' ITxnDataExtWithMacro, where the transaction and line IDs are set.
    ''' </summary>
    Public Interface IDataExtAdd
        Inherits IQBBase

        ReadOnly Property DataExtName As IQBStringType
        ReadOnly Property DataExtValue As IQBStringType
        ReadOnly Property ORListTxnWithMacro As IORListTxnWithMacro
        ReadOnly Property OwnerID As IQBIDType
    End Interface

    ''' <summary>
    ''' Only an owner-ID string list can be set, and it is filled through Add.
    ''' </summary>
    Public Interface IDataExtDefQuery
        Inherits IQBBase

        ReadOnly Property OwnerIDList As IStringList
    End Interface

    ''' <summary>
    ''' AssignToObjectList is read as strings through GetAtAsString. DataExtType offers GetValue,
    ''' GetAsString and IsSet.
    ''' </summary>
    Public Interface IDataExtDefRet
        Inherits IQBBase

        ReadOnly Property AssignToObjectList As IENAssignToObjectList
        ReadOnly Property DataExtFormatString As IQBStringType
        ReadOnly Property DataExtName As IQBStringType
        ReadOnly Property DataExtType As IQBENDataExtTypeType
    End Interface

    Public Interface IDataExtDefRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IDataExtDefRet
    End Interface

    ''' <summary>
    ''' Append is the only member, so custom fields are added one at a time and are not read back
    ''' through this list.
    ''' </summary>
    Public Interface IDataExtList
        Inherits IQBBase

        Function Append() As IDataExt
    End Interface

    ''' <summary>
    ''' A change to a custom field targets the record through ORListTxn and ITxnDataExt, the variant
    ''' without the macro form used by IDataExtAdd.
    ''' </summary>
    Public Interface IDataExtMod
        Inherits IQBBase

        ReadOnly Property DataExtName As IQBStringType
        ReadOnly Property DataExtValue As IQBStringType
        ReadOnly Property ORListTxn As IORListTxn
        ReadOnly Property OwnerID As IQBIDType
    End Interface

    ''' <summary>
    ''' Returned custom fields add DataExtType to name, value and owner; the type holder can be read
    ''' as an enum member or as text.
    ''' </summary>
    Public Interface IDataExtRet
        Inherits IQBBase

        ReadOnly Property DataExtName As IQBStringType
        ReadOnly Property DataExtType As IQBENDataExtTypeType
        ReadOnly Property DataExtValue As IQBStringType
        ReadOnly Property OwnerID As IQBIDType
    End Interface

    ''' <summary>
    ''' Count and GetAt walk the custom fields returned on a record or line.
    ''' </summary>
    Public Interface IDataExtRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IDataExtRet
    End Interface

    ''' <summary>
    ''' Only the transaction branch is declared.
    ''' </summary>
    Public Interface IORListTxn
        Inherits IQBBase

        ReadOnly Property TxnDataExt As ITxnDataExt
    End Interface

    Public Interface IORListTxnWithMacro
        Inherits IQBBase

        ReadOnly Property TxnDataExtWithMacro As ITxnDataExtWithMacro
    End Interface

    ''' <summary>
    ''' Holds the same three members as ITxnDataExtWithMacro, yet the two are distinct types. The
    ''' target type is set through an ENTxnDataExtType value, and the transaction and line are given
    ''' as ID strings.
    ''' </summary>
    Public Interface ITxnDataExt
        Inherits IQBBase

        ReadOnly Property TxnDataExtType As IQBENTxnDataExtTypeType
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property TxnLineID As IQBIDType
    End Interface

    Public Interface ITxnDataExtWithMacro
        Inherits IQBBase

        ReadOnly Property TxnDataExtType As IQBENTxnDataExtTypeType
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property TxnLineID As IQBIDType
    End Interface
End Namespace
