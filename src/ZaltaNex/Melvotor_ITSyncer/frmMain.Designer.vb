Namespace ZaltaNex.Melvotor_ITSyncer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.lblStatusMessage = New System.Windows.Forms.Label()
        Me.cmdSyncNow = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.lblFullUpload = New System.Windows.Forms.Label()
        Me.cmdDoSyncFULLCustomers = New System.Windows.Forms.Button()
        Me.cmdDoSyncFULLItems = New System.Windows.Forms.Button()
        Me.cmdDoSyncFULLInventorySites = New System.Windows.Forms.Button()
        Me.cmdDoSyncFULLItemSites = New System.Windows.Forms.Button()
        Me.cmdDoSyncFULLPriceLevels = New System.Windows.Forms.Button()
        Me.cmdDoSyncFULLSalesTransactions = New System.Windows.Forms.Button()
        Me.cmdDoSyncFULLSalesOrders = New System.Windows.Forms.Button()
        Me.cmdDoSyncFULLPurchaseOrders = New System.Windows.Forms.Button()
        Me.tmrSync = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblMsg
        '
        Me.lblMsg.Text = "Ready"
        Me.lblMsg.Location = New System.Drawing.Point(12, 12)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(536, 40)
        Me.lblMsg.TabIndex = 0
        '
        'lblStatusMessage
        '
        Me.lblStatusMessage.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatusMessage.Text = ""
        Me.lblStatusMessage.Location = New System.Drawing.Point(12, 56)
        Me.lblStatusMessage.Name = "lblStatusMessage"
        Me.lblStatusMessage.Size = New System.Drawing.Size(536, 60)
        Me.lblStatusMessage.TabIndex = 1
        '
        'cmdSyncNow
        '
        Me.cmdSyncNow.Text = "Sync now"
        Me.cmdSyncNow.UseVisualStyleBackColor = True
        Me.cmdSyncNow.Location = New System.Drawing.Point(12, 124)
        Me.cmdSyncNow.Name = "cmdSyncNow"
        Me.cmdSyncNow.Size = New System.Drawing.Size(130, 28)
        Me.cmdSyncNow.TabIndex = 2
        '
        'cmdStop
        '
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = True
        Me.cmdStop.Location = New System.Drawing.Point(150, 124)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(130, 28)
        Me.cmdStop.TabIndex = 3
        '
        'lblFullUpload
        '
        Me.lblFullUpload.Text = "Full upload of one entity:"
        Me.lblFullUpload.Location = New System.Drawing.Point(12, 166)
        Me.lblFullUpload.Name = "lblFullUpload"
        Me.lblFullUpload.Size = New System.Drawing.Size(536, 18)
        Me.lblFullUpload.TabIndex = 4
        '
        'cmdDoSyncFULLCustomers
        '
        Me.cmdDoSyncFULLCustomers.Text = "Customers"
        Me.cmdDoSyncFULLCustomers.UseVisualStyleBackColor = True
        Me.cmdDoSyncFULLCustomers.Location = New System.Drawing.Point(12, 188)
        Me.cmdDoSyncFULLCustomers.Name = "cmdDoSyncFULLCustomers"
        Me.cmdDoSyncFULLCustomers.Size = New System.Drawing.Size(264, 28)
        Me.cmdDoSyncFULLCustomers.TabIndex = 5
        '
        'cmdDoSyncFULLItems
        '
        Me.cmdDoSyncFULLItems.Text = "Items"
        Me.cmdDoSyncFULLItems.UseVisualStyleBackColor = True
        Me.cmdDoSyncFULLItems.Location = New System.Drawing.Point(12, 222)
        Me.cmdDoSyncFULLItems.Name = "cmdDoSyncFULLItems"
        Me.cmdDoSyncFULLItems.Size = New System.Drawing.Size(264, 28)
        Me.cmdDoSyncFULLItems.TabIndex = 6
        '
        'cmdDoSyncFULLInventorySites
        '
        Me.cmdDoSyncFULLInventorySites.Text = "Inventory Sites"
        Me.cmdDoSyncFULLInventorySites.UseVisualStyleBackColor = True
        Me.cmdDoSyncFULLInventorySites.Location = New System.Drawing.Point(12, 256)
        Me.cmdDoSyncFULLInventorySites.Name = "cmdDoSyncFULLInventorySites"
        Me.cmdDoSyncFULLInventorySites.Size = New System.Drawing.Size(264, 28)
        Me.cmdDoSyncFULLInventorySites.TabIndex = 7
        '
        'cmdDoSyncFULLItemSites
        '
        Me.cmdDoSyncFULLItemSites.Text = "Item Sites"
        Me.cmdDoSyncFULLItemSites.UseVisualStyleBackColor = True
        Me.cmdDoSyncFULLItemSites.Location = New System.Drawing.Point(12, 290)
        Me.cmdDoSyncFULLItemSites.Name = "cmdDoSyncFULLItemSites"
        Me.cmdDoSyncFULLItemSites.Size = New System.Drawing.Size(264, 28)
        Me.cmdDoSyncFULLItemSites.TabIndex = 8
        '
        'cmdDoSyncFULLPriceLevels
        '
        Me.cmdDoSyncFULLPriceLevels.Text = "Price Levels"
        Me.cmdDoSyncFULLPriceLevels.UseVisualStyleBackColor = True
        Me.cmdDoSyncFULLPriceLevels.Location = New System.Drawing.Point(284, 188)
        Me.cmdDoSyncFULLPriceLevels.Name = "cmdDoSyncFULLPriceLevels"
        Me.cmdDoSyncFULLPriceLevels.Size = New System.Drawing.Size(264, 28)
        Me.cmdDoSyncFULLPriceLevels.TabIndex = 9
        '
        'cmdDoSyncFULLSalesTransactions
        '
        Me.cmdDoSyncFULLSalesTransactions.Text = "Sales Transactions"
        Me.cmdDoSyncFULLSalesTransactions.UseVisualStyleBackColor = True
        Me.cmdDoSyncFULLSalesTransactions.Location = New System.Drawing.Point(284, 222)
        Me.cmdDoSyncFULLSalesTransactions.Name = "cmdDoSyncFULLSalesTransactions"
        Me.cmdDoSyncFULLSalesTransactions.Size = New System.Drawing.Size(264, 28)
        Me.cmdDoSyncFULLSalesTransactions.TabIndex = 10
        '
        'cmdDoSyncFULLSalesOrders
        '
        Me.cmdDoSyncFULLSalesOrders.Text = "Sales Orders"
        Me.cmdDoSyncFULLSalesOrders.UseVisualStyleBackColor = True
        Me.cmdDoSyncFULLSalesOrders.Location = New System.Drawing.Point(284, 256)
        Me.cmdDoSyncFULLSalesOrders.Name = "cmdDoSyncFULLSalesOrders"
        Me.cmdDoSyncFULLSalesOrders.Size = New System.Drawing.Size(264, 28)
        Me.cmdDoSyncFULLSalesOrders.TabIndex = 11
        '
        'cmdDoSyncFULLPurchaseOrders
        '
        Me.cmdDoSyncFULLPurchaseOrders.Text = "Purchase Orders"
        Me.cmdDoSyncFULLPurchaseOrders.UseVisualStyleBackColor = True
        Me.cmdDoSyncFULLPurchaseOrders.Location = New System.Drawing.Point(284, 290)
        Me.cmdDoSyncFULLPurchaseOrders.Name = "cmdDoSyncFULLPurchaseOrders"
        Me.cmdDoSyncFULLPurchaseOrders.Size = New System.Drawing.Size(264, 28)
        Me.cmdDoSyncFULLPurchaseOrders.TabIndex = 12
        '
        'tmrSync
        '
        Me.tmrSync.Interval = 5000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 334)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.lblStatusMessage)
        Me.Controls.Add(Me.cmdSyncNow)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.lblFullUpload)
        Me.Controls.Add(Me.cmdDoSyncFULLCustomers)
        Me.Controls.Add(Me.cmdDoSyncFULLItems)
        Me.Controls.Add(Me.cmdDoSyncFULLInventorySites)
        Me.Controls.Add(Me.cmdDoSyncFULLItemSites)
        Me.Controls.Add(Me.cmdDoSyncFULLPriceLevels)
        Me.Controls.Add(Me.cmdDoSyncFULLSalesTransactions)
        Me.Controls.Add(Me.cmdDoSyncFULLSalesOrders)
        Me.Controls.Add(Me.cmdDoSyncFULLPurchaseOrders)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Melvotor-IT Sync Manager"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMsg As Label
    Friend WithEvents lblStatusMessage As Label
    Friend WithEvents cmdSyncNow As Button
    Friend WithEvents cmdStop As Button
    Friend WithEvents lblFullUpload As Label
    Friend WithEvents cmdDoSyncFULLCustomers As Button
    Friend WithEvents cmdDoSyncFULLItems As Button
    Friend WithEvents cmdDoSyncFULLInventorySites As Button
    Friend WithEvents cmdDoSyncFULLItemSites As Button
    Friend WithEvents cmdDoSyncFULLPriceLevels As Button
    Friend WithEvents cmdDoSyncFULLSalesTransactions As Button
    Friend WithEvents cmdDoSyncFULLSalesOrders As Button
    Friend WithEvents cmdDoSyncFULLPurchaseOrders As Button
    Friend WithEvents tmrSync As System.Windows.Forms.Timer
End Class
End Namespace
