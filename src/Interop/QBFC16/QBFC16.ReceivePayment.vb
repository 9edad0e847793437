Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Declares the shapes for recording a received customer payment. IReceivePaymentAdd holds
    ''' customer, amount, date and reference, and its ORApplyPayment offers IsAutoApply and a list
    ''' of target transactions, each AppliedToTxnAdd pairing a TxnID with the PaymentAmount for it.
    ''' IReceivePaymentRet returns only a TxnID.
    ''' </summary>
    Public Interface IAppliedToTxnAdd
        Inherits IQBBase

        ReadOnly Property PaymentAmount As IQBAmountType
        ReadOnly Property TxnID As IQBIDType
    End Interface

    Public Interface IAppliedToTxnAddList
        Inherits IQBBase

        ''' <summary>
        ''' Append is the only member, so applied transactions are added but not read back through
        ''' this list.
        ''' </summary>
        Function Append() As IAppliedToTxnAdd
    End Interface

    Public Interface IORApplyPayment
        Inherits IQBBase

        ReadOnly Property AppliedToTxnAddList As IAppliedToTxnAddList
        ReadOnly Property IsAutoApply As IQBBoolType
    End Interface

    Public Interface IReceivePaymentAdd
        Inherits IQBBase

        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property ORApplyPayment As IORApplyPayment
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property TxnDate As IQBDateType
    End Interface

    Public Interface IReceivePaymentRet
        Inherits IQBBase

        ReadOnly Property TxnID As IQBIDType
    End Interface
End Namespace
