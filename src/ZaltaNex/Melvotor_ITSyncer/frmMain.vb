Option Strict Off
Option Explicit On

Namespace ZaltaNex.Melvotor_ITSyncer
''' <summary>
''' The main window. It runs the regular sync cycle on the schedule in Common (tmrSync), a cycle on
''' request (Sync now), a full upload of one entity (the cmdDoSyncFULL buttons) and the cancel
''' (Stop). Closing it ends the program through CloseEnd.
''' </summary>
Public Class frmMain

    Public Sub New()
        InitializeComponent()
        ' The default instance (frmMain.), which the start shows, and formMain are the same
        ' window. A window made later does not take formMain over until it is shown (Load).
        If formMain Is Nothing Then formMain = Me
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        formMain = Me
        tmrSync.Enabled = True
    End Sub

    ''' <summary>
    ''' The first tick runs one cycle, which reads the schedule from RALRIREN; after that a cycle
    ''' runs whenever the schedule says so. Nothing runs while the settings file is incomplete.
    ''' </summary>
    Private Sub tmrSync_Tick(sender As Object, e As EventArgs) Handles tmrSync.Tick
        Static sFirstDone As Boolean
        If booSyncingCurrentlyInProgress Then Exit Sub
        tmrSync.Interval = 30000
        If ReadConfig() <> "" Then Exit Sub
        If Not sFirstDone Then
            sFirstDone = True
            DoSyncCycle("Start")
            SetNextSyncTime()
        ElseIf IsRegularSyncTime() Then
            DoSyncCycle("Schedule")
            SetNextSyncTime()
        End If
    End Sub

    Private Sub cmdSyncNow_Click(sender As Object, e As EventArgs) Handles cmdSyncNow.Click
        Dim sMissing As String = ReadConfig()
        If sMissing <> "" Then
            lblStatusMessage.Text = sMissing
            Exit Sub
        End If
        booUserForcingSync = True
        DoSyncCycle("Sync now")
    End Sub

    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        bStop = True
        lblMsg.Text = "Stopping..."
    End Sub

    Private Sub cmdDoSyncFULL_Click(sender As Object, e As EventArgs) Handles cmdDoSyncFULLCustomers.Click, cmdDoSyncFULLItems.Click, cmdDoSyncFULLInventorySites.Click, cmdDoSyncFULLItemSites.Click, cmdDoSyncFULLPriceLevels.Click, cmdDoSyncFULLSalesTransactions.Click, cmdDoSyncFULLSalesOrders.Click, cmdDoSyncFULLPurchaseOrders.Click
        Dim sMissing As String = ReadConfig()
        If sMissing <> "" Then
            lblStatusMessage.Text = sMissing
            Exit Sub
        End If
        ' The entity is the button name after "cmdDoSyncFULL".
        DoFullUploadOfEntity(CType(sender, Button).Name.Substring(Len("cmdDoSyncFULL")))
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        bStop = True
        CloseEnd()
    End Sub

End Class
End Namespace
