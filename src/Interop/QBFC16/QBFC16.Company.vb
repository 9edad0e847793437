Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Declares no members beyond those of IQBBase, so a company query carries no criteria of its
    ''' own.
    ''' </summary>
    Public Interface ICompanyQuery
        Inherits IQBBase

    End Interface

    ''' <summary>
    ''' Three separate IAddress blocks are exposed: Address, LegalAddress and
    ''' CompanyAddressForCustomer. Code that shows or edits the company address must pick the block
    ''' it means. The two FirstMonth holders declare only GetValue, returning enum members rather
    ''' than month numbers.
    ''' </summary>
    Public Interface ICompanyRet
        Inherits IQBBase

        ReadOnly Property Address As IAddress
        ReadOnly Property CompanyAddressForCustomer As IAddress
        ReadOnly Property CompanyEmailForCustomer As IQBStringType
        ReadOnly Property CompanyName As IQBStringType
        ReadOnly Property CompanyType As IQBStringType
        ReadOnly Property CompanyWebSite As IQBStringType
        ReadOnly Property DataExtRetList As IDataExtRetList
        ReadOnly Property EIN As IQBStringType
        ReadOnly Property Email As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property FirstMonthFiscalYear As IQBENFirstMonthFiscalYearType
        ReadOnly Property FirstMonthIncomeTaxYear As IQBENFirstMonthIncomeTaxYearType
        ReadOnly Property IsSampleCompany As IQBBoolType
        ReadOnly Property LegalAddress As IAddress
        ReadOnly Property LegalCompanyName As IQBStringType
        ReadOnly Property Phone As IQBStringType
    End Interface

    ''' <summary>
    ''' Carries one flag, read through an IQBBoolType holder, which can also be tested with IsSet
    ''' before GetValue.
    ''' </summary>
    Public Interface ICurrentAppAccessRights
        Inherits IQBBase

        ReadOnly Property IsPersonalDataAccessAllowed As IQBBoolType
    End Interface

    ''' <summary>
    ''' Like ICompanyQuery, this adds no members beyond IQBBase.
    ''' </summary>
    Public Interface IHostQuery
        Inherits IQBBase

    End Interface

    ''' <summary>
    ''' Declares no members of its own, so host details cannot be read through this interface.
    ''' </summary>
    Public Interface IHostRet
        Inherits IQBBase

    End Interface

    ''' <summary>
    ''' HomeCurrencyRef is an IQBBaseRef, so the home currency is identified by ListID or FullName
    ''' rather than by a code string.
    ''' </summary>
    Public Interface IMultiCurrencyPreferences
        Inherits IQBBase

        ReadOnly Property HomeCurrencyRef As IQBBaseRef
        ReadOnly Property IsMultiCurrencyOn As IQBBoolType
    End Interface

    ''' <summary>
    ''' Adds no criteria beyond IQBBase.
    ''' </summary>
    Public Interface IPreferencesQuery
        Inherits IQBBase

    End Interface

    ''' <summary>
    ''' Preference data is grouped: reach multicurrency, sales tax or access-rights settings through
    ''' the matching nested interface, not through fields on this one.
    ''' </summary>
    Public Interface IPreferencesRet
        Inherits IQBBase

        ReadOnly Property CurrentAppAccessRights As ICurrentAppAccessRights
        ReadOnly Property MultiCurrencyPreferences As IMultiCurrencyPreferences
        ReadOnly Property SalesTaxPreferences As ISalesTaxPreferences
    End Interface

    ''' <summary>
    ''' The three defaults are references resolved through ListID or FullName. PaySalesTax is read
    ''' only as an ENPaySalesTax value, because its holder declares only GetValue.
    ''' </summary>
    Public Interface ISalesTaxPreferences
        Inherits IQBBase

        ReadOnly Property DefaultItemSalesTaxRef As IQBBaseRef
        ReadOnly Property DefaultNonTaxableSalesTaxCodeRef As IQBBaseRef
        ReadOnly Property DefaultTaxableSalesTaxCodeRef As IQBBaseRef
        ReadOnly Property PaySalesTax As IQBENPaySalesTaxType
    End Interface

    ''' <summary>
    ''' Declares nothing beyond IQBBase, so vendor fields cannot be read through this interface.
    ''' </summary>
    Public Interface IVendorRet
        Inherits IQBBase

    End Interface
End Namespace
