Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Declares the shapes for reading the reference lists that transactions point at: customer
    ''' types, job types, sales reps, ship methods and payment terms. Each list has a query
    ''' interface whose filtering runs through an IORListQuery, a Ret interface for one entry, and a
    ''' list with Count and GetAt for walking results. Terms come back in two forms, date-driven and
    ''' standard, so IORTermsRetList yields IORTermsRet entries that expose both as separate
    ''' properties. Every Ret record here carries ListID, IsActive and the two time stamps.
    ''' </summary>
    Public Interface ICustomerTypeQuery
        Inherits IQBBase

        ''' <summary>
        ''' Both properties are IQBListQuery-shaped as IORListQuery, the same shape the other list
        ''' queries in this file use.
        ''' </summary>
        ReadOnly Property ORCustomerTypeQuery As IORListQuery
        ReadOnly Property ORListQuery As IORListQuery
    End Interface

    Public Interface ICustomerTypeRet
        Inherits IQBBase

        ReadOnly Property FullName As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
        ''' <summary>
        ''' Only customer and job types carry a ParentRef and FullName in this file.
        ''' </summary>
        ReadOnly Property ParentRef As IQBBaseRef
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    Public Interface ICustomerTypeRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ICustomerTypeRet
    End Interface

    Public Interface IDateDrivenTermsRet
        Inherits IQBBase

        ''' <summary>
        ''' Date-driven terms hold day-of-month values plus DueNextMonthDays, where standard terms
        ''' hold day counts; both give DiscountPct as a percent type.
        ''' </summary>
        ReadOnly Property DayOfMonthDue As IQBIntType
        ReadOnly Property DiscountDayOfMonth As IQBIntType
        ReadOnly Property DiscountPct As IQBPercentType
        ReadOnly Property DueNextMonthDays As IQBIntType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    Public Interface IJobTypeQuery
        Inherits IQBBase

        ReadOnly Property ORJobTypeQuery As IORListQuery
        ReadOnly Property ORListQuery As IORListQuery
    End Interface

    Public Interface IJobTypeRet
        Inherits IQBBase

        ReadOnly Property FullName As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ParentRef As IQBBaseRef
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    Public Interface IJobTypeRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IJobTypeRet
    End Interface

    ''' <summary>
    ''' There is no ortype here, unlike IORInvoiceLineRet and IORItemRet, so which form an entry
    ''' holds has to be found from the two properties themselves.
    ''' </summary>
    Public Interface IORTermsRet
        Inherits IQBBase

        ReadOnly Property DateDrivenTermsRet As IDateDrivenTermsRet
        ReadOnly Property StandardTermsRet As IStandardTermsRet
    End Interface

    Public Interface IORTermsRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IORTermsRet
    End Interface

    Public Interface ISalesRepQuery
        Inherits IQBBase

        ReadOnly Property ORListQuery As IORListQuery
    End Interface

    Public Interface ISalesRepRet
        Inherits IQBBase

        ReadOnly Property EditSequence As IQBIDType
        ReadOnly Property Initial As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ''' <summary>
        ''' A sales rep has no Name here; beyond ListID it is identified by Initial and
        ''' SalesRepEntityRef.
        ''' </summary>
        ReadOnly Property SalesRepEntityRef As IQBBaseRef
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    Public Interface ISalesRepRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As ISalesRepRet
    End Interface

    Public Interface IShipMethodQuery
        Inherits IQBBase

        ReadOnly Property ORListQuery As IORListQuery
        ReadOnly Property ORShipMethodQuery As IORListQuery
    End Interface

    Public Interface IShipMethodRet
        Inherits IQBBase

        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    Public Interface IShipMethodRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IShipMethodRet
    End Interface

    Public Interface IStandardTermsRet
        Inherits IQBBase

        ReadOnly Property DiscountPct As IQBPercentType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property StdDiscountDays As IQBIntType
        ReadOnly Property StdDueDays As IQBIntType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
    End Interface

    ''' <summary>
    ''' Terms are queried through the shared IORListQuery shape, and results are read as IORTermsRet
    ''' entries.
    ''' </summary>
    Public Interface ITermsQuery
        Inherits IQBBase

        ReadOnly Property ORListQuery As IORListQuery
    End Interface
End Namespace
