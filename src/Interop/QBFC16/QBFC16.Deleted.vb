Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Both bounds are IQBDateTimeType holders, whose SetValue also takes an isDateOnly flag
    ''' alongside the date.
    ''' </summary>
    Public Interface IDeletedDateRangeFilter
        Inherits IQBBase

        ReadOnly Property FromDeletedDate As IQBDateTimeType
        ReadOnly Property ToDeletedDate As IQBDateTimeType
    End Interface

    ''' <summary>
    ''' Deleted-list types are added as ENListDelType values, and no Count or reader is declared.
    ''' </summary>
    Public Interface IENListDelTypeList
        Inherits IQBBase

        Sub Add(value As ENListDelType)
    End Interface

    ''' <summary>
    ''' Like IENListDelTypeList, this accepts enum values through Add only.
    ''' </summary>
    Public Interface IENTxnDelTypeList
        Inherits IQBBase

        Sub Add(value As ENTxnDelType)
    End Interface

    ''' <summary>
    ''' Combines a deletion date range with the list types to report.
    ''' </summary>
    Public Interface IListDeletedQuery
        Inherits IQBBase

        ReadOnly Property DeletedDateRangeFilter As IDeletedDateRangeFilter
        ReadOnly Property ListDelTypeList As IENListDelTypeList
    End Interface

    ''' <summary>
    ''' ListDelType is available only as text through GetAsString. TimeDeleted is read as a Date
    ''' through GetValue.
    ''' </summary>
    Public Interface IListDeletedRet
        Inherits IQBBase

        ReadOnly Property ListDelType As IQBENListDelTypeType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property TimeDeleted As IQBDateTimeType
    End Interface

    Public Interface IListDeletedRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IListDeletedRet
    End Interface

    ''' <summary>
    ''' The transaction counterpart of IListDeletedQuery, built from the same
    ''' IDeletedDateRangeFilter.
    ''' </summary>
    Public Interface ITxnDeletedQuery
        Inherits IQBBase

        ReadOnly Property DeletedDateRangeFilter As IDeletedDateRangeFilter
        ReadOnly Property TxnDelTypeList As IENTxnDelTypeList
    End Interface

    ''' <summary>
    ''' The deleted transaction is identified by TxnID; its type is readable only as text.
    ''' </summary>
    Public Interface ITxnDeletedRet
        Inherits IQBBase

        ReadOnly Property TimeDeleted As IQBDateTimeType
        ReadOnly Property TxnDelType As IQBENTxnDelTypeType
        ReadOnly Property TxnID As IQBIDType
    End Interface

    Public Interface ITxnDeletedRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        ''' <summary>
        ''' Count and GetAt walk the deleted transactions returned.
        ''' </summary>
        Function GetAt(index As Integer) As ITxnDeletedRet
    End Interface
End Namespace
