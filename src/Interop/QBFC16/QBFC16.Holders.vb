Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Amounts are read as Double. They can be set as a Double or parsed from a string through
    ''' SetAsString, and GetMaxLength and GetMaxLengthByEdition report a length limit.
    ''' </summary>
    Public Interface IQBAmountType
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        Function GetValue() As Double
        Sub SetAsString(value As String)
        Sub SetValue(value As Double)
    End Interface

    ''' <summary>
    ''' Besides GetValue, the flag offers IsSet and GetAsString, so a caller can test it before
    ''' reading or read it as text.
    ''' </summary>
    Public Interface IQBBoolType
        Function GetAsString() As String
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        Function GetValue() As Boolean
        Function IsSet() As Boolean
        Sub SetAsString(value As String)
        Sub SetValue(value As Boolean)
    End Interface

    ''' <summary>
    ''' Only GetValue and SetValue are declared. SetValue's isDateOnly flag travels with the date,
    ''' and there is no string setter or length query.
    ''' </summary>
    Public Interface IQBDateTimeType
        Function GetValue() As Date
        Sub SetValue(value As Date, isDateOnly As Boolean)
    End Interface

    ''' <summary>
    ''' Dates can be set as a Date or from a string, and read back as a Date.
    ''' </summary>
    Public Interface IQBDateType
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        Function GetValue() As Date
        Sub SetAsString(value As String)
        Sub SetValue(value As Date)
    End Interface

    ''' <summary>
    ''' Write-only through these members: a value goes in as an ENActiveStatus or a string, and no
    ''' getter is declared.
    ''' </summary>
    Public Interface IQBENActiveStatusType
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        Sub SetAsString(value As String)
        Sub SetValue(value As ENActiveStatus)
    End Interface

    ''' <summary>
    ''' Reads the custom-field type as an enum member or as text. IsSet is offered for a test before
    ''' GetValue.
    ''' </summary>
    Public Interface IQBENDataExtTypeType
        Function GetAsString() As String
        Function GetValue() As ENDataExtType
        Function IsSet() As Boolean
    End Interface

    Public Interface IQBENFirstMonthFiscalYearType
        Function GetValue() As ENFirstMonthFiscalYear
    End Interface

    Public Interface IQBENFirstMonthIncomeTaxYearType
        Function GetValue() As ENFirstMonthIncomeTaxYear
    End Interface

    ''' <summary>
    ''' Setter only: the iterator is chosen by passing an ENiterator value and cannot be read back
    ''' here.
    ''' </summary>
    Public Interface IQBENiteratorType
        Sub SetValue(value As ENiterator)
    End Interface

    ''' <summary>
    ''' Link types can be read only as strings.
    ''' </summary>
    Public Interface IQBENLinkTypeType
        Function GetAsString() As String
    End Interface

    Public Interface IQBENListDelTypeType
        Function GetAsString() As String
    End Interface

    ''' <summary>
    ''' Setter only, taking an ENMatchCriterion value.
    ''' </summary>
    Public Interface IQBENMatchCriterionType
        Sub SetValue(value As ENMatchCriterion)
    End Interface

    Public Interface IQBENObjectTypeType
        Function GetValue() As ENObjectType
    End Interface

    Public Interface IQBENPaySalesTaxType
        Function GetValue() As ENPaySalesTax
    End Interface

    ''' <summary>
    ''' GetValue returns an ENPriceLevelType, where pltFixedPercentage is 0 and pltPerItem is 1.
    ''' </summary>
    Public Interface IQBENPriceLevelTypeType
        Function GetValue() As ENPriceLevelType
    End Interface

    ''' <summary>
    ''' The response type is readable both as an ENResponseType member and as text.
    ''' </summary>
    Public Interface IQBENResponseTypeType
        Function GetAsString() As String
        Function GetValue() As ENResponseType
    End Interface

    ''' <summary>
    ''' Setter only; the target kind is given as an ENTxnDataExtType value.
    ''' </summary>
    Public Interface IQBENTxnDataExtTypeType
        Sub SetValue(value As ENTxnDataExtType)
    End Interface

    Public Interface IQBENTxnDelTypeType
        Function GetAsString() As String
    End Interface

    Public Interface IQBENTxnTypeType
        Function GetAsString() As String
    End Interface

    Public Interface IQBENUnitOfMeasureTypeType
        Function GetValue() As ENUnitOfMeasureType
    End Interface

    Public Interface IQBENUnitUsedForType
        Function GetValue() As ENUnitUsedFor
    End Interface

    ''' <summary>
    ''' IDs are strings, both when set and when read, and carry the same length queries as other
    ''' string-like holders.
    ''' </summary>
    Public Interface IQBIDType
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        Function GetValue() As String
        Sub SetAsString(value As String)
        Sub SetValue(value As String)
    End Interface

    ''' <summary>
    ''' Integers are read and written directly, with no string form or length limit declared.
    ''' </summary>
    Public Interface IQBIntType
        Function GetValue() As Integer
        Sub SetValue(value As Integer)
    End Interface

    ''' <summary>
    ''' Only GetValue is declared, so a percentage is read as a Double and not set through this
    ''' interface.
    ''' </summary>
    Public Interface IQBPercentType
        Function GetValue() As Double
    End Interface

    Public Interface IQBPriceType
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        Function GetValue() As Double
        Sub SetAsString(value As String)
        Sub SetValue(value As Double)
    End Interface

    ''' <summary>
    ''' Only the quantity holder declares SetEmpty, so a quantity can be cleared as well as set from
    ''' a Double or a string.
    ''' </summary>
    Public Interface IQBQuanType
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        Function GetValue() As Double
        Sub SetAsString(value As String)
        Sub SetEmpty()
        Sub SetValue(value As Double)
    End Interface

    ''' <summary>
    ''' The fullest holder: values are set through SetValue or SetAsString and read through GetValue
    ''' or GetAsString, both returning String. IsSet can be checked first, and the length queries
    ''' give the maximum, overall or per ENQuickBooksEdition.
    ''' </summary>
    Public Interface IQBStringType
        Function GetAsString() As String
        Function GetMaxLength() As Integer
        Function GetMaxLengthByEdition(edition As ENQuickBooksEdition) As Integer
        Function GetValue() As String
        Function IsSet() As Boolean
        Sub SetAsString(value As String)
        Sub SetValue(value As String)
    End Interface
End Namespace
