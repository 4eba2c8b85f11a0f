Imports System.Windows.Forms

Namespace MS
    ''' <summary>
    ''' Every member is Shared, and the class keeps no state of its own. G_ShowMessage and G_Nendo
    ''' are read from ComShare.GL.clsGlobal on each call, so changing them affects the next dialog.
    ''' </summary>
    Public Class clsMsg
        ' *************************************************
        ' 機能―　メッセージID定数の定義
        ' *************************************************
        Public Enum メッセージID
            ''' <summary>
            ''' No member has an explicit value, so each takes its position: M001 = 0, and Mnnn =
            ''' nnn - 1, so M507 = 506. Inserting, removing or reordering a member shifts the value
            ''' of every member after it. That matters wherever a value is stored or converted from
            ''' a number; the blank lines in the list do not affect numbering.
            ''' </summary>
            M001

            M002
            M003
            M004
            M005 '商品登録済みです。
            M006
            M007
            M008

            M009
            M010
            M011
            M012
            M013
            M014
            M015
            M016
            M017
            M018
            M019
            M020

            M021
            M022
            M023
            M024 '您输入的店名已存在。
            M025
            M026
            M027
            M028
            M029
            M030

            M031
            M032
            M033
            M034
            M035
            M036
            M037
            M038
            M039
            M040

            M041
            M042
            M043
            M044
            M045
            M046
            M047
            M048
            M049
            M050

            M051
            M052
            M053
            M054
            M055
            M056
            M057
            M058
            M059
            M060
            M061

            M062
            M063
            M064
            M065
            M066
            M067
            M068
            M069
            M070

            M071
            M072
            M073
            M074

            M075
            M076
            M077
            M078
            M079
            M080
            M081
            M082
            M083
            M084
            M085
            M086
            M087
            M088
            M089
            M090

            M091
            M092
            M093
            M094
            M095
            M096
            M097
            M098
            M099
            M100

            M101
            M102
            M103
            M104
            M105
            M106
            M107
            M108
            M109
            M110
            M111
            M112
            M113
            M114
            M115
            M116
            M117
            M118
            M119
            M120
            M121
            M122
            M123
            M124
            M125
            M126
            M127
            M128
            M129
            M130
            M131
            M132
            M133
            M134
            M135
            M136
            M137
            M138
            M139
            M140
            M141
            M142
            M143
            M144
            M145
            M146
            M147
            M148
            M149
            M150
            M151
            M152
            M153
            M154
            M155
            M156
            M157
            M158
            M159
            M160
            M161
            M162
            M163
            M164
            M165
            M166
            M167
            M168
            M169
            M170
            M171
            M172
            M173
            M174
            M175
            M176
            M177
            M178
            M179
            M180
            M181
            M182
            M183
            M184
            M185
            M186
            M187
            M188
            M189
            M190
            M191
            M192
            M193
            M194
            M195
            M196
            M197
            M198
            M199
            M200
            M201
            M202
            M203
            M204
            M205
            M206
            M207
            M208
            M209
            M210
            M211
            M212
            M213
            M214
            M215
            M216
            M217
            M218
            M219
            M220
            M221
            M222
            M223
            M224
            M225
            M226
            M227
            M228
            M229
            M230
            M231
            M232
            M233
            M234
            M235
            M236
            M237
            M238
            M239
            M240
            M241
            M242
            M243
            M244
            M245
            M246
            M247
            M248
            M249
            M250
            M251
            M252
            M253
            M254
            M255
            M256
            M257
            M258
            M259
            M260
            M261
            M262
            M263
            M264
            M265
            M266
            M267
            M268
            M269
            M270
            M271
            M272
            M273
            M274
            M275
            M276
            M277
            M278
            M279
            M280
            M281
            M282
            M283
            M284
            M285
            M286
            M287
            M288
            M289
            M290
            M291
            M292
            M293
            M294
            M295
            M296
            M297
            M298
            M299
            M300
            M301
            M302
            M303
            M304
            M305
            M306
            M307
            M308
            M309
            M310
            M311
            M312
            M313
            M314
            M315
            M316
            M317
            M318
            M319
            M320
            M321
            M322
            M323
            M324
            M325
            M326
            M327
            M328
            M329
            M330
            M331
            M332
            M333
            M334
            M335
            M336
            M337
            M338
            M339
            M340
            M341
            M342
            M343
            M344
            M345
            M346
            M347
            M348
            M349
            M350
            M351
            M352
            M353
            M354
            M355
            M356
            M357
            M358
            M359
            M360
            M361
            M362
            M363
            M364
            M365
            M366
            M367
            M368
            M369
            M370
            M371
            M372
            M373
            M374
            M375
            M376
            M377
            M378
            M379
            M380
            M381
            M382
            M383
            M384
            M385
            M386
            M387
            M388
            M389
            M390
            M391
            M392
            M393
            M394
            M395
            M396
            M397
            M398
            M399
            M400
            M401
            M402
            M403
            M404
            M405
            M406
            M407
            M408
            M409
            M410
            M411
            M412
            M413
            M414
            M415
            M416
            M417
            M418
            M419
            M420
            M421
            M422
            M423
            M424
            M425
            M426
            M427
            M428
            M429
            M430
            M431
            M432
            M433
            M434
            M435
            M436
            M437
            M438
            M439
            M440
            M441
            M442
            M443
            M444
            M445
            M446
            M447
            M448
            M449
            M450
            M451
            M452
            M453
            M454
            M455
            M456
            M457
            M458
            M459
            M460
            M461
            M462
            M463
            M464
            M465
            M466
            M467
            M468
            M469
            M470
            M471
            M472
            M473
            M474
            M475
            M476
            M477
            M478
            M479
            M480
            M481
            M482
            M483
            M484
            M485
            M486
            M487
            M488
            M489
            M490
            M491
            M492
            M493
            M494
            M495
            M496
            M497
            M498    '更新しますか？既存のマスタを更新してもよろしいですか？
            M499
            M500   'マスタ追加
            M501
            M502
            M503
            M504
            M505
            M506
            M507
            M508
            M509
            M510



            M511
            M512
            M513
            M514
            M515
            M516
            M517
            M518
            M519
            M520
            M521
            M522
            M523
            M524
            M525
            M526
            M527
            M528
            M529
            M530
            M531
            M532
            M533
            M534
            M535
            M536
            M537
            M538
            M539
            M540
            M541
            M542
            M543
            M544
            M545
            M546
            M547
            M548
            M549
            M550
            M551
            M552
            M553
            M554
            M555
            M556
            M557
            M558
            M559
            M560
            M561
            M562
            M563
            M564
            M565
            M566
            M567
            M568
            M569
            M570
            M571
            M572
            M573
            M574
            M575
            M576
            M577
            M578
            M579
            M580
            M581
            M582
            M583
            M584
            M585
            M586
            M587
            M588
            M589
            M590
            M591
            M592
            M593
            M594
            M595
            M596
            M597
            M598
            M599
            M600
            M601
            M602
            M603
            M604
            M605
            M606
            M607
            M608
            M609
            M610
            M611
            M612
            M613
            M614
            M615
            M616
            M617
            M618
            M619
            M620
            M621
            M622
            M623
            M624
            M625
            M626
            M627
            M628
            M629
            M630
            M631
            M632
            M633
            M634
            M635
            M636
            M637
            M638
            M639
            M640
            M641
            M642
            M643
            M644
            M645
            M646
            M647
            M648
            M649
            M650
        End Enum
        ' *************************************************
        ' 機能－　メッセージ表示処理
        ' 引数　－　メッセージID定数
        ' 戻値　－　ダイアログ結果
        ' *************************************************
        Public Shared Function ShowMessageEx(ByVal f As Form, ByVal e As メッセージID, ByVal ParamArray m As String()) As DialogResult
            ' This overload always shows a single OK button with the Exclamation icon, whatever
            ' the ID. It does not consult the per-ID button table in ShowMessage.
            ShowMessageEx(f, e, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, m)
        End Function
        ''' <summary>
        ''' Here the caller chooses buttons and icon, and the per-ID table in ShowMessage is not
        ''' used. The same ID can therefore show different buttons depending on which entry point
        ''' shows it. Placeholders here are "{0}", "{1}" and so on, filled from m in order.
        ''' </summary>
        Public Shared Function ShowMessageEx(ByVal f As Form, ByVal e As メッセージID, ByVal b As MessageBoxButtons, ByVal i As MessageBoxIcon, ByVal ParamArray m As String()) As DialogResult
            ' When G_ShowMessage is False, no text is looked up, nothing is shown, and Abort is
            ' returned. Abort is none of Yes, No, OK or Cancel. A caller that tests for Yes treats
            ' a suppressed question as declined, while one that tests for not No goes ahead.
            If Not ComShare.GL.clsGlobal.G_ShowMessage Then Return DialogResult.Abort
            ' The text is looked up only after the suppression check. The title built next joins
            ' the fixed product name and G_Nendo.ToString with no separator.
            Dim Message As String = e.ToMessage()
            '   メッセージのタイトル
            Dim Title As String = "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString
            'パラメタの置き換え
            For Index As Integer = 0 To m.Length - 1
                ' Replace substitutes every occurrence of "{Index}", so one argument may appear
                ' several times, and "{n}" with n at or above m.Length stays in the text as
                ' written. Example: "{0} of {1}" with m = {"3", "10"} gives "3 of 10". Because
                ' indexes run in order over the growing text, an m(0) containing "{1}" is filled
                ' by m(1) on the next pass. A Nothing element removes its placeholder, since
                ' String.Replace treats a null new value as empty. With no extra arguments m is an
                ' empty array, and the loop runs zero times.
                Message = Message.Replace("{" & Index.ToString & "}", m(Index))
            Next
            ' winObj starts as f, so the dialog has an owner even when no GetWindow method is
            ' found.
            Dim winObj As Form = f
            ' f must not be Nothing, because GetType is called on it before the dialog is shown.
            Dim winTarget As System.Type = f.GetType()
            ' GetMethod finds only a public method named GetWindow on the runtime type of f. When
            ' one exists, it is called with no arguments and its result becomes the dialog owner;
            ' otherwise f itself stays the owner. Such a method must be the only public overload
            ' of that name, take no parameters and return a Form. If it does not, GetMethod,
            ' Invoke or CType throws before anything is shown.
            Dim winMethod As System.Reflection.MethodInfo = winTarget.GetMethod("GetWindow")
            If Not winMethod Is Nothing Then
                winObj = CType(winMethod.Invoke(f, New Object() {}), Form)
            End If

            'メッセージの表示
            Dim result As DialogResult = DialogResult.None
            ' For M507 the second button is the default instead of the first. In this overload b
            ' comes from the caller, so which button that is depends on b; with YesNo it is No.
            If e = メッセージID.M507 Then  'M507MD0（仕入単価変更時）
                result = MessageBox.Show(winObj, Message, Title, b, i, MessageBoxDefaultButton.Button2)
            Else
                result = MessageBox.Show(winObj, Message, Title, b, i)
            End If
            Return result
        End Function
        ''' <summary>
        ''' This is the main overload: it gets the text for e, picks buttons and icon from the
        ''' table, fills up to three "***" markers and shows the dialog over the owner found through
        ''' GetWindow. It returns the button pressed, or Abort when messages are switched off.
        ''' </summary>
        Public Shared Function ShowMessage(ByVal frmObj As Form, ByVal e As メッセージID, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As DialogResult

            Try
                'メッセージを表示するかどうか。
                If ComShare.GL.clsGlobal.G_ShowMessage = False Then
                    ' This return comes before the text lookup, the button table and the owner
                    ' lookup, so a suppressed call shows nothing and only returns Abort.
                    Return DialogResult.Abort
                End If

                '   メッセージの取得
                Dim Message As String = e.ToMessage()
                '   メッセージのタイトル
                Dim Title As String = "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString
                'メッセージ ダイアログのボタン
                Dim btn As MessageBoxButtons = MessageBoxButtons.OK
                'メッセージ ダイアログのスタイル
                Dim ico As MessageBoxIcon = MessageBoxIcon.Exclamation

                ' This table fixes the buttons for each ID, and so the DialogResult values a
                ' caller can get back. An ID without a Case keeps the defaults above: one OK
                ' button with Exclamation, so when shown it can only return OK. A message that
                ' asks a question needs a Case here; without one, a caller's test for Yes never
                ' succeeds.
                Select Case e

                    Case メッセージID.M003
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M011
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M012
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M013
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M014
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M017
                        ico = MessageBoxIcon.Information
                    ' Several IDs can share one Case, as here. Select Case runs only the first
                    ' Case that matches, so an ID listed again further down would be ignored
                    ' there.
                    Case メッセージID.M021, メッセージID.M025
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M023, メッセージID.M024
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M037
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M039
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M040
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M041
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M046
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M051
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M052
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M055
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M056
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M058
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M059
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M060
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M062
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M063
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M065
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M066
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M069
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M071
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M072
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M073
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M074
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M075
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M076
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M078
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M079
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M083
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M084
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M085
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M086
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M087
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M088
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M089
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M090
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M091
                        ico = MessageBoxIcon.Error
                    Case メッセージID.M094
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M095
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M096
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M097
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M098
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M099
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M104
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M107
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M108
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M109
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M110
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M113
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M114
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M115
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M116
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M118
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M123
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M124
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M125
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M129
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M130 and M339 ask Yes/No but keep the Exclamation icon.
                    Case メッセージID.M130
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Exclamation
                    Case メッセージID.M131
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M136
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M137
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M139
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M141
                        ico = MessageBoxIcon.Information
                    ' M146 is the only ID with YesNoCancel. Its callers can receive Yes, No or
                    ' Cancel and have to handle all three.
                    Case メッセージID.M146
                        btn = MessageBoxButtons.YesNoCancel
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M147
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M148
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M149
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M154
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M161 and M163 ask Yes/No but use the Information icon instead of Question.
                    ' The possible results are the same as for the other YesNo cases.
                    Case メッセージID.M161
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M163
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M165
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M167
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M173
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M174
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M176
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M177
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M180
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M181
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M184
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M186
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M188
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M189
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M190
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M191
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M192
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M193
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M198
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M200
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M207
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M213
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M214
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M215
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M224
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M225
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M230
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M231
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M236
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M237
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M239
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M241
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M243
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M245
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M246
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M247
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M248
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M249
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M250
                        ico = MessageBoxIcon.Exclamation

                    Case メッセージID.M254
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M255
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M256
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M257
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M258
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M260
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M261
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M262
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M263
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M264
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M265
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M267
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M268
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M269
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M270
                        ico = MessageBoxIcon.Information

                    Case メッセージID.M273
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M274
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M275
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M276
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M277
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M278
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M280
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M281
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M282
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M283
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M287
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M288
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M290
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M291
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M294
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M295
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M298
                        ico = MessageBoxIcon.Information
                    ' The OKCancel IDs (M299, M300, M304, M315, M316, M355) return OK or Cancel,
                    ' never Yes or No. Callers must compare against OK or Cancel, not Yes or No.
                    Case メッセージID.M299
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M300
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M301
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M302
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M303
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M304
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M305
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M306
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M307
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M308
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M309
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M313
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M314
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M315
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M316
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M317
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M320
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M321
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M322
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M329
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M330
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M331
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M332
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M333
                        ico = MessageBoxIcon.Information

                    Case メッセージID.M336
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M337
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M339
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Exclamation
                    Case メッセージID.M342
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M343
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M344
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M345
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M347
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M350
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M351
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M354
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M355
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M356
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M357
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M363
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M364
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M365
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M369
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M370
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M371
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M372
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M375
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M379
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M382
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M386
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M387
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M388
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M396
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M397
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M408
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M409
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M411
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M412
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M413
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M414
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M420
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M422
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M423
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M424
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M425
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M430
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M432
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M434
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M435
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M436
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M439
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M440
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M443
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M444
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M445
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M447
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M448
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M449
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M450
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M453
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M455
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M456
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M460
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M461
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M465
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M466
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M507 also gets No as its default button; see the M507 test where the dialog
                    ' is shown.
                    Case メッセージID.M507
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M508
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M515
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M517
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M518
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M540
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M542
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M543
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M544
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M545
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M546
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M547
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M554
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M557
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M563
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M572
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M574
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M556, メッセージID.M575
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M578
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M586
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M589
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M591
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M601
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M602
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M603
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M604
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M605
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M607
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M608
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M609
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M611
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M612
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M613
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M614
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M615
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M617
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M618
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M619
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M620
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M626
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M628
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M635
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M636
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M638
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                End Select

                ' This overload fills the literal marker "***", not "{n}". A "{0}" in the text
                ' stays unchanged here, and a "***" stays unchanged through ShowMessageEx, so a
                ' message's text has to use the marker style of the method that shows it.
                Dim x As Integer = 0
                Do
                    'パラメタ部置き換え処理
                    'パラメタ初期化
                    Dim param1 As String = String.Empty
                    Dim param2 As String = String.Empty

                    'パラメタ文字列検索
                    Dim pos As Integer = Message.IndexOf("***")
                    ' With no "***" in the text the loop ends on the first pass, and the message
                    ' stays as ToMessage returned it.
                    If pos < 0 Then
                        Exit Do
                    ElseIf pos = 0 Then
                        'パラメタ：メッセージの先頭にある場合
                        param1 = String.Empty
                        ' A marker at position 0 gives the same result the general branch would,
                        ' an empty prefix followed by everything after the three asterisks.
                        param2 = Message.Substring(3)
                    Else
                        'パラメタ ＋ 以降文字列取得
                        param1 = Message.Substring(0, pos)
                        ' pos + 3 skips exactly three asterisks. A run of four keeps its last one,
                        ' because IndexOf matches the first three: "A****B" with arg1 = "x"
                        ' becomes "Ax*B".
                        param2 = Message.Substring(pos + 3)
                    End If

                    ' x counts only markers actually found, and picks the argument for this one: 1
                    ' takes arg1, 2 takes arg2, 3 takes arg3.
                    x += 1

                    'メッセージパラメタの置き換え
                    Select Case x
                        ' Example: "A***B***C" with arg1 = "1" and arg2 = "2" becomes "A1B***C" on
                        ' the first pass and "A1B2C" on the second, and the third search exits.
                        ' String concatenation treats a Nothing argument as empty, so Nothing
                        ' removes the marker just as String.Empty does.
                        Case 1 : Message = param1 + arg1 + param2
                        Case 2 : Message = param1 + arg2 + param2
                        Case 3 : Message = param1 + arg3 + param2
                    End Select

                    ' At most three markers are replaced; a fourth "***" and any after it stay in
                    ' the text as written. The loop also ends early through pos < 0 when there are
                    ' fewer markers, so x never exceeds the number of markers found.
                    If x = 3 Then Exit Do
                Loop

                ' This is the same owner lookup as in ShowMessageEx. frmObj must not be Nothing,
                ' and a public parameterless GetWindow on its runtime type supplies the owner in
                ' its place.
                Dim winObj As Form = frmObj
                Dim winTarget As System.Type = frmObj.GetType()
                Dim winMethod As System.Reflection.MethodInfo = winTarget.GetMethod("GetWindow")
                If Not winMethod Is Nothing Then
                    winObj = CType(winMethod.Invoke(frmObj, New Object() {}), Form)
                End If

                'メッセージの表示
                Dim result As DialogResult = DialogResult.None
                ' M507 is YesNo in the table above, so here No is the default button and pressing
                ' Enter answers No. Another ID needing the same default must be added both here
                ' and to the matching test in ShowMessageEx.
                If e = メッセージID.M507 Then  'M507MD0（仕入単価変更時）
                    result = MessageBox.Show(winObj, Message, Title, btn, ico, MessageBoxDefaultButton.Button2)
                Else
                    result = MessageBox.Show(winObj, Message, Title, btn, ico)
                End If
                Return result

            Catch ex As Exception
                ' Throw with no argument rethrows the same exception with its original stack
                ' trace. Errors from ToMessage, the reflection call or MessageBox reach the caller
                ' unchanged, and the Try adds no handling of its own.
                Throw
            End Try

        End Function

        Public Shared Function ShowMessage(ByVal frmObj As Form, ByVal e As メッセージID) As DialogResult
            Try
                ' Missing arguments are passed as String.Empty, so any "***" in the text (up to
                ' three) is removed rather than shown.
                Dim result As DialogResult = ShowMessage(frmObj, e, String.Empty, String.Empty, String.Empty)

                Return result
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function ShowMessage(ByVal frmObj As Form, ByVal e As メッセージID, ByVal arg1 As String) As DialogResult

            Try
                ' arg1 fills the first marker; a second or third marker, if present, is removed
                ' because its argument is String.Empty.
                Dim result As DialogResult = ShowMessage(frmObj, e, arg1, String.Empty, String.Empty)

                Return result
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function ShowMessage(ByVal frmObj As Form, ByVal e As メッセージID, ByVal arg1 As String, ByVal arg2 As String) As DialogResult

            Try
                ' arg1 and arg2 fill the first two markers; a third marker, if present, is
                ' removed.
                Dim result As DialogResult = ShowMessage(frmObj, e, arg1, arg2, String.Empty)

                Return result
            Catch ex As Exception
                Throw
            End Try
        End Function
    End Class
End Namespace
