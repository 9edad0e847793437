Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' The unit that the related units of a set are measured against.
    ''' </summary>
    Public Interface IBaseUnit
        Inherits IQBBase

        ReadOnly Property Abbreviation As IQBStringType
        ReadOnly Property Name As IQBStringType
    End Interface

    ''' <summary>
    ''' Names the unit used by default for the purpose given in UnitUsedFor.
    ''' </summary>
    Public Interface IDefaultUnit
        Inherits IQBBase

        ReadOnly Property Unit As IQBStringType
        ReadOnly Property UnitUsedFor As IQBENUnitUsedForType
    End Interface

    Public Interface IDefaultUnitList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IDefaultUnit
    End Interface

    ''' <summary>
    ''' ConversionRatio relates this unit to the set's BaseUnit.
    ''' </summary>
    Public Interface IRelatedUnit
        Inherits IQBBase

        ReadOnly Property Abbreviation As IQBStringType
        ReadOnly Property ConversionRatio As IQBQuanType
        ReadOnly Property Name As IQBStringType
    End Interface

    Public Interface IRelatedUnitList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IRelatedUnit
    End Interface

    ''' <summary>
    ''' Query appended by AppendUnitOfMeasureSetQueryRq; it selects sets by ListIDList, by
    ''' FullNameList or by the ORListQuery filters.
    ''' </summary>
    Public Interface IUnitOfMeasureSetQuery
        Inherits IQBBase

        ReadOnly Property FullNameList As IStringList
        ReadOnly Property ListIDList As IStringList
        ReadOnly Property ORListQuery As IORListQuery
    End Interface

    ''' <summary>
    ''' One unit set: its base unit, the related units with their conversion ratios, and a default
    ''' unit for each use.
    ''' </summary>
    Public Interface IUnitOfMeasureSetRet
        Inherits IQBBase

        ReadOnly Property BaseUnit As IBaseUnit
        ReadOnly Property DefaultUnitList As IDefaultUnitList
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property RelatedUnitList As IRelatedUnitList
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TimeModified As IQBDateTimeType
        ReadOnly Property UnitOfMeasureType As IQBENUnitOfMeasureTypeType
    End Interface

    ''' <summary>
    ''' GetAt takes an index from 0 to Count minus 1.
    ''' </summary>
    Public Interface IUnitOfMeasureSetRetList
        Inherits IQBBase

        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IUnitOfMeasureSetRet
    End Interface
End Namespace
