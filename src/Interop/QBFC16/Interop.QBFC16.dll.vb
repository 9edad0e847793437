Imports System
Imports System.Runtime.InteropServices

Namespace Interop.QBFC16
    ''' <summary>
    ''' TypeIdentifier marks an embedded interop type. The CLR treats it as equivalent to the same
    ''' type in other assemblies only while the scope GUID and the full name
    ''' "Interop.QBFC16.ENOpenMode" match. Renaming the enum or moving the namespace breaks that
    ''' equivalence, and the same holds for every enum and interface below.
    ''' </summary>
    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENOpenMode")>
    Public Enum ENOpenMode
        ''' <summary>
        ''' A field or variable of this enum that is never assigned holds 0, which is omSingleUser.
        ''' Leaving the mode unset therefore asks for single-user, not omDontCare. Every member has
        ''' an explicit value, so reordering these lines changes no numbers. A new member without a
        ''' value would take the value before it plus 1.
        ''' </summary>
        omSingleUser = 0
        omMultiUser = 1
        ''' <summary>
        ''' omDontCare is the highest value, 2. An integer such as 7 can still be cast to ENOpenMode
        ''' without any error, because enum casts do not check the value. Use [Enum].IsDefined when
        ''' the number comes from outside the program.
        ''' </summary>
        omDontCare = 2
    End Enum

    ''' <summary>
    ''' No underlying type is declared, so this enum and every other one here is backed by Integer.
    ''' The SDK therefore sees each member as a 32-bit value.
    ''' </summary>
    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENPaySalesTax")>
    Public Enum ENPaySalesTax
        ''' <summary>
        ''' The values rise with the length of the period, from monthly at 0 to annually at 2. An
        ''' unassigned variable reads as pstMonthly.
        ''' </summary>
        pstMonthly = 0
        pstQuarterly = 1
        pstAnnually = 2
    End Enum

    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENQuickBooksEdition")>
    Public Enum ENQuickBooksEdition
        ''' <summary>
        ''' Because qbeUS is 0, an edition variable that is never set reads as qbeUS. The codes 0 to
        ''' 4 are fixed by explicit values, so a new edition needs 5 or more to leave the existing
        ''' codes unchanged.
        ''' </summary>
        qbeUS = 0
        qbeOE = 1
        qbeCA = 2
        qbeUK = 3
        qbeAU = 4
    End Enum

    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENReleaseLevel")>
    Public Enum ENReleaseLevel
        ''' <summary>
        ''' rlPreAlpha is 0, so it is both the lowest release level and the value of an unset
        ''' variable. Under the ordering comparison, an unset level therefore ranks below every
        ''' other level.
        ''' </summary>
        rlPreAlpha = 0
        rlAlpha = 1
        rlBeta = 2
        ''' <summary>
        ''' Values rise from rlPreAlpha (0) to rlRelease (3), so a numeric comparison such as level
        ''' &gt;= rlBeta sorts release levels in that order.
        ''' </summary>
        rlRelease = 3
    End Enum

    ''' <summary>
    ''' The values have gaps. For example, 1005, 1011, 1017 and 1021 are absent. Looping from 1001
    ''' to the last member and casting each integer produces values that match no member, so walk
    ''' the members with [Enum].GetValues instead.
    ''' </summary>
    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENResponseType")>
    Public Enum ENResponseType
        ''' <summary>
        ''' This is the only negative value. A check that assumes positive codes, or codes counted
        ''' from 1001, must handle it separately.
        ''' </summary>
        rtNA = -1
        ''' <summary>
        ''' An ENResponseType variable that is never assigned holds 0. That value matches no member,
        ''' since rtNA is -1 and the codes begin here at 1001. A test for "not set" must decide
        ''' whether it expects 0 or rtNA.
        ''' </summary>
        rtItemNonInventoryAddRs = 1001
        rtEmployeeQueryRs = 1002
        rtEntityQueryRs = 1003
        rtItemDiscountModRs = 1004
        rtVendorTypeQueryRs = 1006
        rtDateDrivenTermsAddRs = 1007
        rtHostQueryRs = 1008
        rtItemInventoryAddRs = 1009
        rtOtherNameQueryRs = 1010
        rtItemOtherChargeModRs = 1012
        rtJournalEntryAddRs = 1013
        rtItemSubtotalAddRs = 1014
        rtCustomerQueryRs = 1015
        rtCustomerAddRs = 1016
        rtSalesTaxCodeAddRs = 1018
        rtItemGroupQueryRs = 1019
        rtAccountModRs = 1020
        rtCreditCardCreditQueryRs = 1022
        rtItemQueryRs = 1023
        rtTxnDelRs = 1024
        rtEmployeeModRs = 1025
        rtItemSalesTaxModRs = 1026
        rtSalesRepModRs = 1027
        rtJournalEntryQueryRs = 1028
        rtCustomerMsgAddRs = 1029
        rtShipMethodAddRs = 1030
        rtCustomerTypeAddRs = 1031
        rtCheckAddRs = 1032
        rtReceivePaymentAddRs = 1033
        rtVendorCreditAddRs = 1034
        rtItemNonInventoryModRs = 1035
        rtShipMethodQueryRs = 1036
        rtCreditMemoQueryRs = 1037
        rtClassQueryRs = 1038
        rtItemDiscountQueryRs = 1039
        rtItemServiceAddRs = 1040
        rtPurchaseOrderQueryRs = 1041
        rtItemInventoryQueryRs = 1042
        rtSalesReceiptAddRs = 1043
        rtSalesReceiptQueryRs = 1044
        rtToDoModRs = 1045
        rtEstimateQueryRs = 1046
        rtItemServiceQueryRs = 1047
        rtBillAddRs = 1048
        rtVendorAddRs = 1050
        rtItemInventoryModRs = 1051
        rtVendorCreditQueryRs = 1052
        rtItemPaymentAddRs = 1053
        rtDateDrivenTermsQueryRs = 1054
        rtCreditCardCreditAddRs = 1055
        rtItemSubtotalModRs = 1056
        rtCustomerModRs = 1057
        rtVendorTypeAddRs = 1058
        rtItemSalesTaxGroupAddRs = 1059
        rtChargeAddRs = 1060
        rtSalesTaxCodeModRs = 1061
        rtClassAddRs = 1062
        rtItemGroupAddRs = 1063
        rtItemSalesTaxQueryRs = 1064
        rtTimeTrackingQueryRs = 1065
        rtPayrollItemWageQueryRs = 1066
        rtCheckQueryRs = 1067
        rtItemOtherChargeQueryRs = 1068
        rtInvoiceQueryRs = 1069
        rtChargeQueryRs = 1070
        rtOtherNameAddRs = 1071
        rtCreditMemoAddRs = 1072
        rtToDoQueryRs = 1073
        rtCreditCardChargeAddRs = 1074
        rtPaymentMethodQueryRs = 1075
        rtCompanyQueryRs = 1077
        rtItemPaymentQueryRs = 1080
        rtJobTypeQueryRs = 1081
        rtAccountQueryRs = 1082
        rtItemDiscountAddRs = 1083
        rtItemServiceModRs = 1084
        rtCustomerMsgQueryRs = 1085
        rtVendorModRs = 1086
        rtItemPaymentModRs = 1087
        rtInvoiceAddRs = 1088
        rtBillQueryRs = 1089
        rtStandardTermsAddRs = 1090
        rtItemOtherChargeAddRs = 1091
        rtItemSubtotalQueryRs = 1092
        rtReceivePaymentQueryRs = 1093
        rtPaymentMethodAddRs = 1095
        rtPurchaseOrderAddRs = 1096
        rtCreditCardChargeQueryRs = 1097
        rtItemSalesTaxGroupModRs = 1098
        rtListDelRs = 1099
        rtClassModRs = 1100
        rtItemGroupModRs = 1101
        rtItemNonInventoryQueryRs = 1102
        rtTimeTrackingAddRs = 1103
        rtEstimateAddRs = 1104
        rtAccountAddRs = 1105
        rtPreferencesQueryRs = 1106
        rtJobTypeAddRs = 1107
        rtToDoAddRs = 1108
        rtCustomerTypeQueryRs = 1109
        rtVendorQueryRs = 1110
        rtTxnVoidRs = 1111
        rtSalesRepQueryRs = 1112
        rtStandardTermsQueryRs = 1113
        rtEmployeeAddRs = 1114
        rtItemSalesTaxAddRs = 1115
        rtOtherNameModRs = 1116
        rtSalesRepAddRs = 1117
        rtTermsQueryRs = 1119
        rtItemSalesTaxGroupQueryRs = 1120
        rtSalesTaxCodeQueryRs = 1121
        rtBillPaymentCreditCardQueryRs = 1122
        rtBillPaymentCheckQueryRs = 1123
        rtItemInventoryAssemblyQueryRs = 1124
        rtInventoryAdjustmentQueryRs = 1125
        rtListDeletedQueryRs = 1126
        rtDataExtDefQueryRs = 1127
        rtItemInventoryAssemblyAddRs = 1128
        rtCustomDetailReportQueryRs = 1129
        rtBillToPayQueryRs = 1130
        rtBillPaymentCreditCardAddRs = 1131
        rtGeneralSummaryReportQueryRs = 1132
        rtDepositQueryRs = 1133
        rtDataExtAddRs = 1134
        rtPayrollItemWageAddRs = 1135
        rtDataExtModRs = 1136
        rtGeneralDetailReportQueryRs = 1137
        rtJobReportQueryRs = 1138
        rtBudgetSummaryReportQueryRs = 1139
        rtBillPaymentCheckAddRs = 1140
        rtDepositAddRs = 1141
        rtDataExtDefAddRs = 1142
        rtDataExtDelRs = 1143
        rtDataExtDefModRs = 1144
        rtTimeReportQueryRs = 1145
        rtReceivePaymentToDepositQueryRs = 1146
        rtCompanyActivityQueryRs = 1147
        rtAgingReportQueryRs = 1148
        rtInventoryAdjustmentAddRs = 1149
        rtTxnDeletedQueryRs = 1150
        rtSalesTaxPaymentCheckQueryRs = 1151
        rtCustomSummaryReportQueryRs = 1152
        rtDataExtDefDelRs = 1153
        rtSalesOrderQueryRs = 1154
        rtSalesOrderAddRs = 1155
        rtPurchaseOrderModRs = 1156
        rtInvoiceModRs = 1157
        rtItemInventoryAssemblyModRs = 1158
        rtPayrollDetailReportQueryRs = 1159
        rtUIEventSubscriptionQueryRs = 1160
        rtSalesOrderModRs = 1161
        rtPayrollItemNonWageQueryRs = 1162
        rtUIExtensionSubscriptionQueryRs = 1163
        rtPayrollSummaryReportQueryRs = 1165
        rtTemplateQueryRs = 1166
        rtDataEventSubscriptionQueryRs = 1167
        rtDataEventRecoveryInfoQueryRs = 1168
        rtItemFixedAssetQueryRs = 1169
        rtChargeModRs = 1170
        rtEstimateModRs = 1171
        rtItemFixedAssetModRs = 1172
        rtItemFixedAssetAddRs = 1173
        rtUIExtensionSubscriptionAddRs = 1174
        rtUIEventSubscriptionAddRs = 1175
        rtCreditMemoModRs = 1176
        rtDataEventSubscriptionAddRs = 1177
        rtItemReceiptQueryRs = 1179
        ''' <summary>
        ''' rtQBXMLEvents lies inside the response run, but its name ends in neither Rs nor Rq. A
        ''' suffix test that splits responses from requests must therefore treat it as a third case,
        ''' as it must the last member.
        ''' </summary>
        rtQBXMLEvents = 1180
        ''' <summary>
        ''' 1181 closes the first response run. The run has gaps of its own: 1164 and 1178 are
        ''' missing.
        ''' </summary>
        rtBillModRs = 1181
        ''' <summary>
        ''' From 1182 to 1352 the members are request kinds (Rq), despite the enum's name. Code that
        ''' picks out responses must go by the name suffix or an explicit list, not by a value
        ''' range.
        ''' </summary>
        rtCustomSummaryReportQueryRq = 1182
        ''' <summary>
        ''' No fixed offset leads from a request code to its response code. rtBillModRq is 1183, but
        ''' rtBillModRs is 1181. rtBillAddRq is 1184, but rtBillAddRs is 1048. Pair them by name.
        ''' </summary>
        rtBillModRq = 1183
        rtBillAddRq = 1184
        rtReceivePaymentAddRq = 1185
        rtItemInventoryAssemblyModRq = 1186
        rtItemInventoryAssemblyAddRq = 1187
        rtReceivePaymentQueryRq = 1188
        rtToDoQueryRq = 1189
        rtDataExtModRq = 1190
        rtDataExtAddRq = 1191
        rtAgingReportQueryRq = 1192
        rtOtherNameQueryRq = 1193
        rtCustomerMsgAddRq = 1194
        rtCustomerTypeAddRq = 1195
        rtPayrollDetailReportQueryRq = 1196
        rtCheckQueryRq = 1197
        rtUIEventSubscriptionQueryRq = 1198
        rtCustomerMsgQueryRq = 1199
        rtSalesReceiptQueryRq = 1200
        rtVendorQueryRq = 1201
        rtCustomDetailReportQueryRq = 1202
        rtBillPaymentCreditCardQueryRq = 1203
        rtItemOtherChargeModRq = 1204
        rtItemOtherChargeAddRq = 1205
        rtItemServiceQueryRq = 1206
        rtSalesOrderModRq = 1207
        rtSalesOrderAddRq = 1208
        rtVendorTypeQueryRq = 1209
        rtBillPaymentCheckQueryRq = 1210
        rtPayrollItemNonWageQueryRq = 1211
        rtReceivePaymentToDepositQueryRq = 1212
        rtTimeTrackingAddRq = 1213
        rtStandardTermsQueryRq = 1214
        rtUIExtensionSubscriptionQueryRq = 1215
        rtItemDiscountQueryRq = 1216
        rtVendorTypeAddRq = 1217
        rtCreditMemoQueryRq = 1218
        rtItemReceiptQueryRq = 1219
        rtBillPaymentCreditCardAddRq = 1220
        rtVendorCreditQueryRq = 1221
        rtItemSubtotalQueryRq = 1222
        rtInventoryAdjustmentAddRq = 1223
        rtEntityQueryRq = 1224
        rtPurchaseOrderQueryRq = 1225
        rtVendorCreditAddRq = 1226
        rtPreferencesQueryRq = 1227
        rtItemInventoryAssemblyQueryRq = 1228
        rtGeneralSummaryReportQueryRq = 1229
        rtInvoiceModRq = 1230
        rtInvoiceAddRq = 1231
        rtBillQueryRq = 1232
        rtSalesTaxCodeAddRq = 1233
        rtItemServiceModRq = 1234
        rtItemServiceAddRq = 1235
        rtSalesOrderQueryRq = 1236
        rtSalesRepQueryRq = 1237
        rtListDeletedQueryRq = 1238
        rtAccountQueryRq = 1239
        rtJournalEntryAddRq = 1240
        rtPayrollSummaryReportQueryRq = 1241
        rtInvoiceQueryRq = 1242
        rtOtherNameModRq = 1243
        rtOtherNameAddRq = 1244
        ''' <summary>
        ''' rtTxnDisplayModRq (1245) pairs with rtTxnDisplayModRs (1353), 108 apart, which is
        ''' another pair that only the names connect.
        ''' </summary>
        rtTxnDisplayModRq = 1245
        rtTxnDisplayAddRq = 1246
        rtGeneralDetailReportQueryRq = 1247
        rtToDoAddRq = 1248
        rtDataExtDelRq = 1249
        rtSalesRepModRq = 1250
        rtSalesRepAddRq = 1251
        rtItemPaymentQueryRq = 1252
        rtPaymentMethodAddRq = 1253
        rtCompanyQueryRq = 1254
        rtDataExtDefModRq = 1255
        rtDataExtDefAddRq = 1256
        rtListDelRq = 1257
        rtEmployeeModRq = 1258
        rtEmployeeAddRq = 1259
        rtChargeQueryRq = 1260
        rtTemplateQueryRq = 1261
        rtTxnDeletedQueryRq = 1262
        rtJobTypeAddRq = 1263
        rtItemSalesTaxGroupModRq = 1264
        rtItemSalesTaxGroupAddRq = 1265
        rtDateDrivenTermsQueryRq = 1266
        rtItemGroupModRq = 1267
        rtItemGroupAddRq = 1268
        rtItemSalesTaxQueryRq = 1269
        rtCreditCardCreditAddRq = 1270
        rtDataEventSubscriptionQueryRq = 1271
        rtCustomerQueryRq = 1272
        rtDataEventRecoveryInfoQueryRq = 1273
        rtItemSubtotalModRq = 1274
        rtItemSubtotalAddRq = 1275
        rtDepositQueryRq = 1276
        rtAccountAddRq = 1277
        rtSalesReceiptAddRq = 1278
        rtCreditCardChargeAddRq = 1279
        rtItemFixedAssetQueryRq = 1280
        rtPayrollItemWageQueryRq = 1281
        rtItemSalesTaxGroupQueryRq = 1282
        rtClassAddRq = 1283
        rtChargeModRq = 1284
        rtChargeAddRq = 1285
        rtListDisplayModRq = 1286
        rtListDisplayAddRq = 1287
        rtEstimateModRq = 1288
        rtEstimateAddRq = 1289
        rtItemFixedAssetModRq = 1290
        rtItemFixedAssetAddRq = 1291
        rtTermsQueryRq = 1292
        rtBillPaymentCheckAddRq = 1293
        rtClassQueryRq = 1294
        rtPayrollItemWageAddRq = 1295
        rtUIExtensionSubscriptionAddRq = 1296
        rtSalesTaxCodeQueryRq = 1297
        rtInventoryAdjustmentQueryRq = 1298
        rtDepositAddRq = 1299
        rtJournalEntryQueryRq = 1300
        rtPaymentMethodQueryRq = 1301
        rtTxnDelRq = 1302
        rtItemSalesTaxModRq = 1303
        rtItemSalesTaxAddRq = 1304
        rtItemOtherChargeQueryRq = 1305
        rtItemGroupQueryRq = 1306
        rtTimeTrackingQueryRq = 1307
        rtDataExtDefDelRq = 1308
        rtUIEventSubscriptionAddRq = 1309
        rtBillToPayQueryRq = 1310
        rtDataEventRecoveryInfoDelRq = 1311
        rtStandardTermsAddRq = 1312
        rtTxnVoidRq = 1313
        rtCreditMemoModRq = 1314
        rtCreditMemoAddRq = 1315
        rtCustomerModRq = 1316
        rtCustomerAddRq = 1317
        rtSalesTaxPaymentCheckQueryRq = 1318
        rtCheckAddRq = 1319
        rtCustomerTypeQueryRq = 1320
        rtShipMethodQueryRq = 1321
        rtCreditCardChargeQueryRq = 1322
        rtDataEventSubscriptionAddRq = 1323
        rtTimeReportQueryRq = 1324
        rtItemNonInventoryModRq = 1325
        rtItemNonInventoryAddRq = 1326
        rtDateDrivenTermsAddRq = 1327
        ''' <summary>
        ''' rtSubscriptionDelRq (1328) has its response at 1358, in the mixed run below, not in the
        ''' first response run.
        ''' </summary>
        rtSubscriptionDelRq = 1328
        rtCreditCardCreditQueryRq = 1329
        rtEstimateQueryRq = 1330
        rtShipMethodAddRq = 1331
        rtItemQueryRq = 1332
        rtEmployeeQueryRq = 1333
        rtClearedStatusModRq = 1334
        rtItemPaymentModRq = 1335
        rtItemPaymentAddRq = 1336
        rtItemInventoryQueryRq = 1337
        rtJobTypeQueryRq = 1338
        rtJobReportQueryRq = 1339
        rtHostQueryRq = 1340
        rtItemNonInventoryQueryRq = 1341
        rtPurchaseOrderModRq = 1342
        rtPurchaseOrderAddRq = 1343
        rtCompanyActivityQueryRq = 1344
        rtItemDiscountModRq = 1345
        rtItemDiscountAddRq = 1346
        rtItemInventoryModRq = 1347
        rtItemInventoryAddRq = 1348
        rtVendorModRq = 1349
        rtVendorAddRq = 1350
        rtDataExtDefQueryRq = 1351
        rtBudgetSummaryReportQueryRq = 1352
        ''' <summary>
        ''' From 1353 on, request and response kinds are interleaved, so no range or parity
        ''' separates them. For example, 1360 is rtCurrencyQueryRq and 1366 is rtCurrencyQueryRs.
        ''' </summary>
        rtTxnDisplayModRs = 1353
        rtTxnDisplayAddRs = 1354
        rtListDisplayModRs = 1355
        rtListDisplayAddRs = 1356
        rtDataEventRecoveryInfoDelRs = 1357
        rtSubscriptionDelRs = 1358
        rtClearedStatusModRs = 1359
        ''' <summary>
        ''' In this stretch, requests and responses come in small groups. The distance is constant
        ''' within a group but changes from group to group. Currency Query goes from 1360 to 1366
        ''' and Mod from 1363 to 1369, both 6 apart. The values 1361, 1362, 1365, 1367, 1368 and
        ''' 1371 are unused.
        ''' </summary>
        rtCurrencyQueryRq = 1360
        rtCurrencyModRq = 1363
        rtCurrencyAddRq = 1364
        rtCurrencyQueryRs = 1366
        rtCurrencyModRs = 1369
        rtCurrencyAddRs = 1370
        rtItemReceiptModRq = 1372
        rtItemReceiptAddRq = 1373
        rtTransactionQueryRq = 1374
        rtItemReceiptModRs = 1375
        rtItemReceiptAddRs = 1376
        rtTransactionQueryRs = 1377
        ''' <summary>
        ''' The price level group keeps the order Query, Mod, Add on both sides, with a distance of
        ''' 3. rtPriceLevelQueryRq is 1378 and rtPriceLevelQueryRs is 1381.
        ''' </summary>
        rtPriceLevelQueryRq = 1378
        rtPriceLevelModRq = 1379
        rtPriceLevelAddRq = 1380
        rtPriceLevelQueryRs = 1381
        rtPriceLevelModRs = 1382
        rtPriceLevelAddRs = 1383
        ''' <summary>
        ''' Here seven requests are followed by their seven responses, 7 apart.
        ''' rtItemAssembliesCanBuildQueryRq (1384) pairs with 1391, and rtARRefundCreditCardAddRq
        ''' (1390) pairs with 1397.
        ''' </summary>
        rtItemAssembliesCanBuildQueryRq = 1384
        rtBuildAssemblyQueryRq = 1385
        rtARRefundCreditCardQueryRq = 1386
        rtSalesReceiptModRq = 1387
        rtBuildAssemblyModRq = 1388
        rtBuildAssemblyAddRq = 1389
        rtARRefundCreditCardAddRq = 1390
        rtItemAssembliesCanBuildQueryRs = 1391
        rtBuildAssemblyQueryRs = 1392
        rtARRefundCreditCardQueryRs = 1393
        rtSalesReceiptModRs = 1394
        rtBuildAssemblyModRs = 1395
        rtBuildAssemblyAddRs = 1396
        rtARRefundCreditCardAddRs = 1397
        rtReceivePaymentModRq = 1398
        rtVehicleMileageAddRq = 1399
        rtBillingRateAddRq = 1400
        rtTimeTrackingModRq = 1401
        rtJournalEntryModRq = 1402
        rtVehicleModRq = 1403
        rtVehicleAddRq = 1404
        rtCreditCardCreditModRq = 1405
        rtVehicleQueryRq = 1406
        ''' <summary>
        ''' rtAccountModRs sits far earlier, at 1020. The response run after this group therefore
        ''' has one member fewer than the request run, and the distance drops from 17 to 16 after
        ''' this point. rtVehicleQueryRq (1406) pairs with 1423, but rtCreditCardChargeModRq (1408)
        ''' pairs with 1424.
        ''' </summary>
        rtAccountModRq = 1407
        rtCreditCardChargeModRq = 1408
        rtBillPaymentCheckModRq = 1409
        rtSpecialItemAddRq = 1410
        rtVehicleMileageQueryRq = 1411
        rtCheckModRq = 1412
        rtSpecialAccountAddRq = 1413
        rtBillingRateQueryRq = 1414
        rtReceivePaymentModRs = 1415
        rtVehicleMileageAddRs = 1416
        rtBillingRateAddRs = 1417
        rtTimeTrackingModRs = 1418
        rtJournalEntryModRs = 1419
        rtVehicleModRs = 1420
        rtVehicleAddRs = 1421
        rtCreditCardCreditModRs = 1422
        rtVehicleQueryRs = 1423
        rtCreditCardChargeModRs = 1424
        rtBillPaymentCheckModRs = 1425
        rtSpecialItemAddRs = 1426
        rtVehicleMileageQueryRs = 1427
        rtCheckModRs = 1428
        rtSpecialAccountAddRs = 1429
        rtBillingRateQueryRs = 1430
        rtWorkersCompCodeQueryRq = 1431
        rtUnitOfMeasureSetQueryRq = 1432
        rtDepositModRq = 1433
        ''' <summary>
        ''' This group of eight requests and eight responses has a steady distance of 8.
        ''' rtListMergeRq (1434) pairs with rtListMergeRs (1442).
        ''' </summary>
        rtListMergeRq = 1434
        rtAccountTaxLineInfoQueryRq = 1435
        rtUnitOfMeasureSetAddRq = 1436
        rtWorkersCompCodeModRq = 1437
        rtWorkersCompCodeAddRq = 1438
        rtWorkersCompCodeQueryRs = 1439
        rtUnitOfMeasureSetQueryRs = 1440
        rtDepositModRs = 1441
        rtListMergeRs = 1442
        rtAccountTaxLineInfoQueryRs = 1443
        rtUnitOfMeasureSetAddRs = 1444
        rtWorkersCompCodeModRs = 1445
        rtWorkersCompCodeAddRs = 1446
        rtSalesTaxReturnQueryRq = 1447
        rtVendorCreditModRq = 1448
        ''' <summary>
        ''' rtSalesTaxCodeModRq and rtClassModRq have their responses in the first run, at 1061 and
        ''' 1100. That leaves eight requests but only six responses in this group.
        ''' rtVendorCreditModRq (1448) pairs with 1456, 8 apart, while
        ''' rtForm1099CategoryAccountMappingModRq (1454) pairs with 1460, 6 apart.
        ''' </summary>
        rtSalesTaxCodeModRq = 1449
        rtForm1099CategoryAccountMappingQueryRq = 1450
        rtSalesTaxReturnLineQueryRq = 1451
        rtClassModRq = 1452
        rtPayrollLastPeriodQueryRq = 1453
        rtForm1099CategoryAccountMappingModRq = 1454
        rtSalesTaxReturnQueryRs = 1455
        rtVendorCreditModRs = 1456
        rtForm1099CategoryAccountMappingQueryRs = 1457
        rtSalesTaxReturnLineQueryRs = 1458
        rtPayrollLastPeriodQueryRs = 1459
        rtForm1099CategoryAccountMappingModRs = 1460
        rtInventoryAdjustmentModRq = 1461
        ''' <summary>
        ''' rtToDoModRq has no response in the next run. Its response is rtToDoModRs at 1045.
        ''' </summary>
        rtToDoModRq = 1462
        rtInventorySiteModRq = 1463
        rtInventorySiteAddRq = 1464
        rtTransferInventoryModRq = 1465
        rtTransferInventoryAddRq = 1466
        rtSalesTaxPaymentCheckModRq = 1467
        rtSalesTaxPaymentCheckAddRq = 1468
        rtInventorySiteQueryRq = 1469
        rtSalesTaxPayableQueryRq = 1470
        rtTransferInventoryQueryRq = 1471
        rtInventoryAdjustmentModRs = 1472
        rtInventorySiteModRs = 1473
        rtInventorySiteAddRs = 1474
        rtTransferInventoryModRs = 1475
        rtTransferInventoryAddRs = 1476
        rtSalesTaxPaymentCheckModRs = 1477
        rtSalesTaxPaymentCheckAddRs = 1478
        rtInventorySiteQueryRs = 1479
        rtSalesTaxPayableQueryRs = 1480
        rtTransferInventoryQueryRs = 1481
        ''' <summary>
        ''' The item sites pair is adjacent, 1482 and 1483, which is the smallest
        ''' request-to-response distance in the enum.
        ''' </summary>
        rtItemSitesQueryRq = 1482
        rtItemSitesQueryRs = 1483
        rtBarCodeQueryRq = 1484
        rtTransferQueryRq = 1485
        rtTransferModRq = 1486
        rtTransferAddRq = 1487
        rtBarCodeQueryRs = 1488
        rtTransferQueryRs = 1489
        rtTransferModRs = 1490
        rtTransferAddRs = 1491
        ''' <summary>
        ''' The lead group repeats the order Mod, Add, Query for both requests and responses, 3
        ''' apart. rtLeadQueryRq is 1494 and rtLeadQueryRs is 1497.
        ''' </summary>
        rtLeadModRq = 1492
        rtLeadAddRq = 1493
        rtLeadQueryRq = 1494
        rtLeadModRs = 1495
        rtLeadAddRs = 1496
        rtLeadQueryRs = 1497
        ''' <summary>
        ''' This is the highest value listed. Its name follows neither the Rq nor the Rs pattern, so
        ''' it should not be counted as either.
        ''' </summary>
        rtThisIsNotTheLast_MoreToComeInTheFuture = 1498
    End Enum

    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENRqOnError")>
    Public Enum ENRqOnError
        ''' <summary>
        ''' The SDK receives this as an integer and expects exactly the codes 0 to 2. Without a
        ''' Flags attribute, only one value is meaningful at a time.
        ''' </summary>
        roeStop = 0
        ''' <summary>
        ''' Since roeStop is 0, an ENRqOnError variable left unassigned selects stopping, not
        ''' continuing or rolling back.
        ''' </summary>
        roeContinue = 1
        roeRollback = 2
    End Enum

    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENTxnDataExtType")>
    Public Enum ENTxnDataExtType
        ''' <summary>
        ''' Values 0 to 20 match ENTxnDelType by name, but 21 does not, and this enum has no
        ''' TimeTracking, TransferInventory or VehicleMileage member. Never cast between the two.
        ''' </summary>
        tdetARRefundCreditCard = 0
        tdetBill = 1
        tdetBillPaymentCheck = 2
        tdetBillPaymentCreditCard = 3
        tdetBuildAssembly = 4
        tdetCharge = 5
        tdetCheck = 6
        tdetCreditCardCharge = 7
        tdetCreditCardCredit = 8
        tdetCreditMemo = 9
        tdetDeposit = 10
        tdetEstimate = 11
        tdetInventoryAdjustment = 12
        tdetInvoice = 13
        tdetItemReceipt = 14
        tdetJournalEntry = 15
        tdetPurchaseOrder = 16
        tdetReceivePayment = 17
        tdetSalesOrder = 18
        tdetSalesReceipt = 19
        tdetSalesTaxPaymentCheck = 20
        tdetVendorCredit = 21
    End Enum

    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENTxnDelType")>
    Public Enum ENTxnDelType
        ''' <summary>
        ''' Both transaction-kind enums number their kinds in alphabetical order of the name after
        ''' the prefix. In this enum, TimeTracking, TransferInventory and VehicleMileage sort before
        ''' VendorCredit, which is why VendorCredit takes 24.
        ''' </summary>
        tdtARRefundCreditCard = 0
        tdtBill = 1
        tdtBillPaymentCheck = 2
        tdtBillPaymentCreditCard = 3
        tdtBuildAssembly = 4
        tdtCharge = 5
        tdtCheck = 6
        tdtCreditCardCharge = 7
        tdtCreditCardCredit = 8
        tdtCreditMemo = 9
        tdtDeposit = 10
        tdtEstimate = 11
        tdtInventoryAdjustment = 12
        tdtInvoice = 13
        tdtItemReceipt = 14
        tdtJournalEntry = 15
        tdtPurchaseOrder = 16
        tdtReceivePayment = 17
        tdtSalesOrder = 18
        tdtSalesReceipt = 19
        tdtSalesTaxPaymentCheck = 20
        ''' <summary>
        ''' From here the numbering parts from ENTxnDataExtType. There, VendorCredit is 21; here, 21
        ''' is TimeTracking and VendorCredit is 24. Converting one enum to the other through its
        ''' integer gives the wrong kind: tdetVendorCredit (21) becomes tdtTimeTracking. Map between
        ''' them by name.
        ''' </summary>
        tdtTimeTracking = 21
        ''' <summary>
        ''' To map by name, strip "tdt" and add "tdet", then parse. tdtVendorCredit (24) becomes
        ''' "VendorCredit" and then tdetVendorCredit (21). For tdtTimeTracking, tdtTransferInventory
        ''' and tdtVehicleMileage, [Enum].TryParse returns False, because ENTxnDataExtType has no
        ''' such member, so the caller must handle the miss.
        ''' </summary>
        tdtTransferInventory = 22
        tdtVehicleMileage = 23
        tdtVendorCredit = 24
    End Enum

    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENUnitOfMeasureType")>
    Public Enum ENUnitOfMeasureType
        ''' <summary>
        ''' The members are alphabetical, so uomtOther is 3, not the highest value. A range check
        ''' meant to accept every kind must run up to uomtWeight, which is 6.
        ''' </summary>
        uomtArea = 0
        uomtCount = 1
        uomtLength = 2
        uomtOther = 3
        uomtTime = 4
        uomtVolume = 5
        uomtWeight = 6
    End Enum

    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENUnitUsedFor")>
    Public Enum ENUnitUsedFor
        ''' <summary>
        ''' An unset ENUnitUsedFor reads as uufPurchase, 0. Only 0 to 2 are defined.
        ''' </summary>
        uufPurchase = 0
        uufSales = 1
        uufShipping = 2
    End Enum

    ''' <summary>
    ''' The type identifier string spells the name with a lowercase i. Visual Basic ignores case in
    ''' source, but CLR type names are case-sensitive. Respelling the enum as ENIterator in either
    ''' place would break type equivalence even though the code would still compile.
    ''' </summary>
    <TypeIdentifier("1d05360b-2536-4277-83fd-bdf639e20f9e", "Interop.QBFC16.ENiterator")>
    Public Enum ENiterator
        ''' <summary>
        ''' itStart is 0, so an iterator field that is never set reads as itStart.
        ''' </summary>
        itStart = 0
        itContinue = 1
        itStop = 2
    End Enum

    ''' <summary>
    ''' ComImport with this Guid binds the interface to the COM IID. If the GUID differs, casting
    ''' the SDK object to this interface fails with InvalidCastException. Members are laid out in
    ''' declaration order after those of IQBBase, so reordering or inserting members shifts the
    ''' slots that early-bound calls use.
    ''' </summary>
    <ComImport()>
    <Guid("2F381018-CF63-429F-8D42-484276EEFBC5")>
    <TypeIdentifier()>
    Public Interface IAdditionalNotesRetList
        Inherits IQBBase

        ''' <summary>
        ''' DispId values must match the type library's dispatch IDs, because late-bound callers use
        ''' the ID instead of the name.
        ''' </summary>
        <DispId(4)>
        Function GetAt(
            ByVal index As Integer
        ) As <MarshalAs(UnmanagedType.Interface)> IAdditionalNotesRet

        ''' <summary>
        ''' Count has DispId 5, one above GetAt. This interface declares no member that adds or
        ''' removes entries, so through it the list can only be read.
        ''' </summary>
        <DispId(5)>
        ReadOnly Property Count As Integer
    End Interface

    ''' <summary>
    ''' The DispIds 4, 5 and 6 on the members below must keep their values for late-bound access,
    ''' and the same vtable-order rule as the list interface applies.
    ''' </summary>
    <ComImport()>
    <Guid("2F380948-CF63-429F-8D42-484276EEFBC5")>
    <TypeIdentifier()>
    Public Interface IAdditionalNotesRet
        Inherits IQBBase

        ''' <summary>
        ''' NoteID returns the IQBIntType interface, marshalled as an interface pointer, rather than
        ''' an Integer. Callers reach the number through that wrapper's own members.
        ''' </summary>
        <DispId(4)>
        ReadOnly Property NoteID As <MarshalAs(UnmanagedType.Interface)> IQBIntType

        ''' <summary>
        ''' The brackets are required because Date is a Visual Basic keyword. Callers still write
        ''' note.Date.
        ''' </summary>
        <DispId(5)>
        ReadOnly Property [Date] As <MarshalAs(UnmanagedType.Interface)> IQBDateType

        ''' <summary>
        ''' Like NoteID and Date, Note returns a wrapper interface rather than a String. All three
        ''' properties are ReadOnly, so this interface reports a note but cannot change it.
        ''' </summary>
        <DispId(6)>
        ReadOnly Property Note As <MarshalAs(UnmanagedType.Interface)> IQBStringType
    End Interface
End Namespace
