Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Entities are selected through OREntityFilter, by either full names or ListIDs.
    ''' </summary>
    Public Interface IEntityFilter
        Inherits IQBBase

        ReadOnly Property OREntityFilter As IOREntityFilter
    End Interface

    ''' <summary>
    ''' Declares the same five members as ICustomerListFilter, but the two are separate types.
    ''' </summary>
    Public Interface IListFilter
        Inherits IQBBase

        ReadOnly Property ActiveStatus As IQBENActiveStatusType
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ORNameFilter As IORNameFilter
        ReadOnly Property ToModifiedDate As IQBDateTimeType
    End Interface

    ''' <summary>
    ''' Both bounds take dates with the isDateOnly flag of IQBDateTimeType.SetValue.
    ''' </summary>
    Public Interface IModifiedDateRangeFilter
        Inherits IQBBase

        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property ToModifiedDate As IQBDateTimeType
    End Interface

    ''' <summary>
    ''' MatchCriterion takes an ENMatchCriterion value through a holder that has only SetValue, and
    ''' Name is the text being matched.
    ''' </summary>
    Public Interface INameFilter
        Inherits IQBBase

        ReadOnly Property MatchCriterion As IQBENMatchCriterionType
        ReadOnly Property Name As IQBStringType
    End Interface

    ''' <summary>
    ''' Offers two alternatives: filter on modification time or on transaction date.
    ''' </summary>
    Public Interface IORDateRangeFilter
        Inherits IQBBase

        ReadOnly Property ModifiedDateRangeFilter As IModifiedDateRangeFilter
        ReadOnly Property TxnDateRangeFilter As ITxnDateRangeFilter
    End Interface

    ''' <summary>
    ''' Both alternatives are string lists filled with Add; the interface itself does not say which
    ''' is used.
    ''' </summary>
    Public Interface IOREntityFilter
        Inherits IQBBase

        ReadOnly Property FullNameList As IStringList
        ReadOnly Property ListIDList As IStringList
    End Interface

    ''' <summary>
    ''' ORListQuery returns this same interface type, so the shape nests within itself, alongside
    ''' names, IDs or a ListFilter.
    ''' </summary>
    Public Interface IORListQuery
        Inherits IQBBase

        ReadOnly Property FullNameList As IStringList
        ReadOnly Property ListFilter As IListFilter
        ReadOnly Property ListIDList As IStringList
        ReadOnly Property ORListQuery As IORListQuery
    End Interface

    Public Interface IORNameFilter
        Inherits IQBBase

        ReadOnly Property NameFilter As INameFilter
    End Interface

    ''' <summary>
    ''' A rate is set either as a price (Rate, a Double) or as a percentage (RatePercent). The
    ''' percent holder declares only GetValue.
    ''' </summary>
    Public Interface IORRate
        Inherits IQBBase

        ReadOnly Property Rate As IQBPriceType
        ReadOnly Property RatePercent As IQBPercentType
    End Interface

    ''' <summary>
    ''' Offers only Rate, with no percentage branch, and is used for credit memo lines.
    ''' </summary>
    Public Interface IORRatePriceLevel
        Inherits IQBBase

        ReadOnly Property Rate As IQBPriceType
    End Interface

    ''' <summary>
    ''' Leads to ITxnDateFilter, which exposes only FromTxnDate.
    ''' </summary>
    Public Interface IORTxnDateRangeFilter
        Inherits IQBBase

        ReadOnly Property TxnDateFilter As ITxnDateFilter
    End Interface

    ''' <summary>
    ''' The no-account variant: TxnFilterNoAccount lacks the EntityFilter that ITxnFilter has.
    ''' </summary>
    Public Interface IORTxnNoAccountQuery
        Inherits IQBBase

        ReadOnly Property TxnFilterNoAccount As ITxnFilterNoAccount
        ReadOnly Property TxnIDList As IStringList
    End Interface

    ''' <summary>
    ''' Chooses between explicit transaction IDs (a string list) and a TxnFilter.
    ''' </summary>
    Public Interface IORTxnQuery
        Inherits IQBBase

        ReadOnly Property TxnFilter As ITxnFilter
        ReadOnly Property TxnIDList As IStringList
    End Interface

    Public Interface ITxnDateFilter
        Inherits IQBBase

        ReadOnly Property FromTxnDate As IQBDateType
    End Interface

    Public Interface ITxnDateRangeFilter
        Inherits IQBBase

        ReadOnly Property ORTxnDateRangeFilter As IORTxnDateRangeFilter
    End Interface

    ''' <summary>
    ''' Combines an entity filter, a date-range choice and a result cap. MaxReturned is set as an
    ''' Integer through IQBIntType.
    ''' </summary>
    Public Interface ITxnFilter
        Inherits IQBBase

        ReadOnly Property EntityFilter As IEntityFilter
        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ORDateRangeFilter As IORDateRangeFilter
    End Interface

    ''' <summary>
    ''' Has the same date-range choice and cap as ITxnFilter but no entity filter.
    ''' </summary>
    Public Interface ITxnFilterNoAccount
        Inherits IQBBase

        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ORDateRangeFilter As IORDateRangeFilter
    End Interface
End Namespace
