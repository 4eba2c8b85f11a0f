Imports System.Windows.Forms

Namespace MS
    ''' <summary>
    ''' A Module (so MS.ShowMessage also reaches it), keeping no state of its own. G_ShowMessage and G_Nendo
    ''' are read from ComShare.GL.clsGlobal on each call, so changing them affects the next dialog.
    ''' </summary>
    Public Module clsMsg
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

            ''' <summary>
            ''' M002 holds the second position, value 1, the same value as Msg0002. ShowMessage has
            ''' no Case for it, so it keeps the default of one OK button with the Exclamation icon.
            ''' </summary>
            M002
            M003
            M004
            ''' <summary>
            ''' M005 has value 4. Msg0005 shares that number, and so does every alias set to
            ''' Msg0005, such as E0001, Q0004, _4, 入力項目がありません, 未選択エラー and 選択してください. They all show
            ''' this text, and since ShowMessage has no Case for the value, they get an OK button
            ''' with the Exclamation icon.
            ''' </summary>
            M005 '商品登録済みです。
            M006
            M007
            M008

            ''' <summary>
            ''' M009 (value 8) is the last member whose Msg name carries the same digits. Msg0009
            ''' pairs with it. The next Msg name, Msg0011, pairs with M010.
            ''' </summary>
            M009
            ''' <summary>
            ''' M010 has value 9. It is named again as Msg0011 and, through that, as 禁止先頭末尾. A
            ''' caller that passes the number 10 expecting Msg0011 gets M011 instead, and its Case
            ''' in ShowMessage asks Yes or No.
            ''' </summary>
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
            ''' <summary>
            ''' M024 has value 23, the same as Msg0025. In ShowMessage it shares a Case with M023,
            ''' which keeps the OK button and changes the icon to Information.
            ''' </summary>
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
            ''' <summary>
            ''' M498 has value 497 and is also Msg0524. ShowMessage has no Case for it, so
            ''' ShowMessage offers only OK and returns OK or Abort. Only ShowMessageEx, where the
            ''' caller sets b, can show it with other buttons.
            ''' </summary>
            M498    '更新しますか？既存のマスタを更新してもよろしいですか？
            M499
            ''' <summary>
            ''' M500 has value 499 and is also Msg0526. It likewise has no Case, so ShowMessage
            ''' shows it with OK and the Exclamation icon.
            ''' </summary>
            M500   'マスタ追加
            M501
            M502
            M503
            M504
            M505
            M506
            ''' <summary>
            ''' M507 has the same value as Msg0533. Both default-button tests compare values, so
            ''' passing Msg0533 also makes the second button the default.
            ''' </summary>
            M507
            M508
            M509
            M510



            ''' <summary>
            ''' M511 has value 510 and pairs with Msg0537 further down. From Msg0301 onward, the Msg
            ''' number runs 26 ahead of the M number.
            ''' </summary>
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
            ''' <summary>
            ''' From M626 on, no Msg name refers to a member. M626 (value 625) through M650 can be
            ''' reached only by their own names or by number.
            ''' </summary>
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
            ''' <summary>
            ''' M650 is the last positional member, with value 649. A value above 649 cast to this
            ''' type names no member and matches no Case in ShowMessage, which then keeps its OK and
            ''' Exclamation defaults.
            ''' </summary>
            M650

            ' Msg0001… are the names that ToMessage and most callers use. Each stands at the place of its
            ' text in number order (0010, 0270-0279 and 0286-0300 have no text), so Mnnn is the nnn-th text and
            ' a number N that a caller passes is the (N+1)-th: ShowMessage(f, 0) shows Msg0001, ShowMessage(f, 3) Msg0004.
            Msg0001 = M001
            ''' <summary>
            ''' Each Msg name is an alias, not a new position. Every member from here on has an
            ''' explicit value equal to an earlier member, so the largest value in the enum stays
            ''' 649.
            ''' </summary>
            Msg0002 = M002
            Msg0003 = M003
            Msg0004 = M004
            Msg0005 = M005
            Msg0006 = M006
            Msg0007 = M007
            Msg0008 = M008
            Msg0009 = M009
            ''' <summary>
            ''' Msg0011 = M010 gives value 9. For Msg0011 through Msg0269, the value is the Msg
            ''' number minus 2; for example, Msg0100 = M099 = 98.
            ''' </summary>
            Msg0011 = M010
            Msg0012 = M011
            Msg0013 = M012
            Msg0014 = M013
            Msg0015 = M014
            Msg0016 = M015
            Msg0017 = M016
            Msg0018 = M017
            Msg0019 = M018
            Msg0020 = M019
            Msg0021 = M020
            Msg0022 = M021
            Msg0023 = M022
            Msg0024 = M023
            Msg0025 = M024
            Msg0026 = M025
            Msg0027 = M026
            Msg0028 = M027
            Msg0029 = M028
            Msg0030 = M029
            Msg0031 = M030
            Msg0032 = M031
            Msg0033 = M032
            Msg0034 = M033
            Msg0035 = M034
            Msg0036 = M035
            Msg0037 = M036
            Msg0038 = M037
            Msg0039 = M038
            Msg0040 = M039
            Msg0041 = M040
            Msg0042 = M041
            Msg0043 = M042
            Msg0044 = M043
            Msg0045 = M044
            Msg0046 = M045
            Msg0047 = M046
            Msg0048 = M047
            Msg0049 = M048
            Msg0050 = M049
            Msg0051 = M050
            Msg0052 = M051
            Msg0053 = M052
            Msg0054 = M053
            Msg0055 = M054
            Msg0056 = M055
            Msg0057 = M056
            Msg0058 = M057
            Msg0059 = M058
            Msg0060 = M059
            Msg0061 = M060
            Msg0062 = M061
            Msg0063 = M062
            Msg0064 = M063
            Msg0065 = M064
            Msg0066 = M065
            Msg0067 = M066
            Msg0068 = M067
            Msg0069 = M068
            Msg0070 = M069
            Msg0071 = M070
            Msg0072 = M071
            Msg0073 = M072
            Msg0074 = M073
            Msg0075 = M074
            Msg0076 = M075
            Msg0077 = M076
            Msg0078 = M077
            Msg0079 = M078
            Msg0080 = M079
            Msg0081 = M080
            Msg0082 = M081
            Msg0083 = M082
            Msg0084 = M083
            Msg0085 = M084
            Msg0086 = M085
            Msg0087 = M086
            Msg0088 = M087
            Msg0089 = M088
            Msg0090 = M089
            Msg0091 = M090
            Msg0092 = M091
            Msg0093 = M092
            Msg0094 = M093
            Msg0095 = M094
            Msg0096 = M095
            Msg0097 = M096
            Msg0098 = M097
            Msg0099 = M098
            Msg0100 = M099
            Msg0101 = M100
            Msg0102 = M101
            Msg0103 = M102
            Msg0104 = M103
            Msg0105 = M104
            Msg0106 = M105
            Msg0107 = M106
            Msg0108 = M107
            Msg0109 = M108
            Msg0110 = M109
            Msg0111 = M110
            Msg0112 = M111
            Msg0113 = M112
            Msg0114 = M113
            Msg0115 = M114
            Msg0116 = M115
            Msg0117 = M116
            Msg0118 = M117
            Msg0119 = M118
            Msg0120 = M119
            Msg0121 = M120
            Msg0122 = M121
            Msg0123 = M122
            Msg0124 = M123
            Msg0125 = M124
            Msg0126 = M125
            Msg0127 = M126
            Msg0128 = M127
            Msg0129 = M128
            Msg0130 = M129
            Msg0131 = M130
            Msg0132 = M131
            Msg0133 = M132
            Msg0134 = M133
            Msg0135 = M134
            Msg0136 = M135
            Msg0137 = M136
            Msg0138 = M137
            Msg0139 = M138
            Msg0140 = M139
            Msg0141 = M140
            Msg0142 = M141
            Msg0143 = M142
            Msg0144 = M143
            Msg0145 = M144
            Msg0146 = M145
            Msg0147 = M146
            Msg0148 = M147
            Msg0149 = M148
            Msg0150 = M149
            Msg0151 = M150
            Msg0152 = M151
            Msg0153 = M152
            Msg0154 = M153
            Msg0155 = M154
            Msg0156 = M155
            Msg0157 = M156
            Msg0158 = M157
            Msg0159 = M158
            Msg0160 = M159
            Msg0161 = M160
            Msg0162 = M161
            Msg0163 = M162
            Msg0164 = M163
            Msg0165 = M164
            Msg0166 = M165
            Msg0167 = M166
            Msg0168 = M167
            Msg0169 = M168
            Msg0170 = M169
            Msg0171 = M170
            Msg0172 = M171
            Msg0173 = M172
            Msg0174 = M173
            Msg0175 = M174
            Msg0176 = M175
            Msg0177 = M176
            Msg0178 = M177
            Msg0179 = M178
            Msg0180 = M179
            Msg0181 = M180
            Msg0182 = M181
            Msg0183 = M182
            Msg0184 = M183
            Msg0185 = M184
            Msg0186 = M185
            Msg0187 = M186
            Msg0188 = M187
            Msg0189 = M188
            Msg0190 = M189
            Msg0191 = M190
            Msg0192 = M191
            Msg0193 = M192
            Msg0194 = M193
            Msg0195 = M194
            Msg0196 = M195
            Msg0197 = M196
            Msg0198 = M197
            Msg0199 = M198
            Msg0200 = M199
            Msg0201 = M200
            Msg0202 = M201
            Msg0203 = M202
            Msg0204 = M203
            Msg0205 = M204
            Msg0206 = M205
            Msg0207 = M206
            Msg0208 = M207
            Msg0209 = M208
            Msg0210 = M209
            Msg0211 = M210
            Msg0212 = M211
            Msg0213 = M212
            Msg0214 = M213
            Msg0215 = M214
            Msg0216 = M215
            Msg0217 = M216
            Msg0218 = M217
            Msg0219 = M218
            Msg0220 = M219
            Msg0221 = M220
            Msg0222 = M221
            Msg0223 = M222
            Msg0224 = M223
            Msg0225 = M224
            Msg0226 = M225
            Msg0227 = M226
            Msg0228 = M227
            Msg0229 = M228
            Msg0230 = M229
            Msg0231 = M230
            Msg0232 = M231
            Msg0233 = M232
            Msg0234 = M233
            Msg0235 = M234
            Msg0236 = M235
            Msg0237 = M236
            Msg0238 = M237
            Msg0239 = M238
            Msg0240 = M239
            Msg0241 = M240
            Msg0242 = M241
            Msg0243 = M242
            Msg0244 = M243
            Msg0245 = M244
            Msg0246 = M245
            Msg0247 = M246
            Msg0248 = M247
            Msg0249 = M248
            Msg0250 = M249
            Msg0251 = M250
            Msg0252 = M251
            Msg0253 = M252
            Msg0254 = M253
            Msg0255 = M254
            Msg0256 = M255
            Msg0257 = M256
            Msg0258 = M257
            Msg0259 = M258
            Msg0260 = M259
            Msg0261 = M260
            Msg0262 = M261
            Msg0263 = M262
            Msg0264 = M263
            Msg0265 = M264
            Msg0266 = M265
            Msg0267 = M266
            Msg0268 = M267
            Msg0269 = M268
            ''' <summary>
            ''' After Msg0269 (value 267) comes Msg0280 with value 268. From Msg0280 to Msg0285 the
            ''' value is the Msg number minus 12; for example, Msg0285 = M274 = 273.
            ''' </summary>
            Msg0280 = M269
            Msg0281 = M270
            Msg0282 = M271
            Msg0283 = M272
            Msg0284 = M273
            Msg0285 = M274
            ''' <summary>
            ''' Msg0301 follows Msg0285 and takes M275, value 274. From here to Msg0651 the value is
            ''' the Msg number minus 27; for example, Msg0435 = M409 = 408.
            ''' </summary>
            Msg0301 = M275
            Msg0302 = M276
            Msg0303 = M277
            Msg0304 = M278
            Msg0305 = M279
            Msg0306 = M280
            Msg0307 = M281
            Msg0308 = M282
            Msg0309 = M283
            Msg0310 = M284
            Msg0311 = M285
            Msg0312 = M286
            Msg0313 = M287
            Msg0314 = M288
            Msg0315 = M289
            Msg0316 = M290
            Msg0317 = M291
            Msg0318 = M292
            Msg0319 = M293
            Msg0320 = M294
            Msg0321 = M295
            Msg0322 = M296
            Msg0323 = M297
            Msg0324 = M298
            Msg0325 = M299
            Msg0326 = M300
            Msg0327 = M301
            Msg0328 = M302
            Msg0329 = M303
            Msg0330 = M304
            Msg0331 = M305
            Msg0332 = M306
            Msg0333 = M307
            Msg0334 = M308
            Msg0335 = M309
            Msg0336 = M310
            Msg0337 = M311
            Msg0338 = M312
            Msg0339 = M313
            Msg0340 = M314
            Msg0341 = M315
            Msg0342 = M316
            Msg0343 = M317
            Msg0344 = M318
            Msg0345 = M319
            Msg0346 = M320
            Msg0347 = M321
            Msg0348 = M322
            Msg0349 = M323
            Msg0350 = M324
            Msg0351 = M325
            Msg0352 = M326
            Msg0353 = M327
            Msg0354 = M328
            Msg0355 = M329
            Msg0356 = M330
            Msg0357 = M331
            Msg0358 = M332
            Msg0359 = M333
            Msg0360 = M334
            Msg0361 = M335
            Msg0362 = M336
            Msg0363 = M337
            Msg0364 = M338
            Msg0365 = M339
            Msg0366 = M340
            Msg0367 = M341
            Msg0368 = M342
            Msg0369 = M343
            Msg0370 = M344
            Msg0371 = M345
            Msg0372 = M346
            Msg0373 = M347
            Msg0374 = M348
            Msg0375 = M349
            Msg0376 = M350
            Msg0377 = M351
            Msg0378 = M352
            Msg0379 = M353
            Msg0380 = M354
            Msg0381 = M355
            Msg0382 = M356
            Msg0383 = M357
            Msg0384 = M358
            Msg0385 = M359
            Msg0386 = M360
            Msg0387 = M361
            Msg0388 = M362
            Msg0389 = M363
            Msg0390 = M364
            Msg0391 = M365
            Msg0392 = M366
            Msg0393 = M367
            Msg0394 = M368
            Msg0395 = M369
            Msg0396 = M370
            Msg0397 = M371
            Msg0398 = M372
            Msg0399 = M373
            Msg0400 = M374
            Msg0401 = M375
            Msg0402 = M376
            Msg0403 = M377
            Msg0404 = M378
            Msg0405 = M379
            Msg0406 = M380
            Msg0407 = M381
            Msg0408 = M382
            Msg0409 = M383
            Msg0410 = M384
            Msg0411 = M385
            Msg0412 = M386
            Msg0413 = M387
            Msg0414 = M388
            Msg0415 = M389
            Msg0416 = M390
            Msg0417 = M391
            Msg0418 = M392
            Msg0419 = M393
            Msg0420 = M394
            Msg0421 = M395
            Msg0422 = M396
            Msg0423 = M397
            Msg0424 = M398
            Msg0425 = M399
            Msg0426 = M400
            Msg0427 = M401
            Msg0428 = M402
            Msg0429 = M403
            Msg0430 = M404
            Msg0431 = M405
            Msg0432 = M406
            Msg0433 = M407
            Msg0434 = M408
            Msg0435 = M409
            Msg0436 = M410
            Msg0437 = M411
            Msg0438 = M412
            Msg0439 = M413
            Msg0440 = M414
            Msg0441 = M415
            Msg0442 = M416
            Msg0443 = M417
            Msg0444 = M418
            Msg0445 = M419
            Msg0446 = M420
            Msg0447 = M421
            Msg0448 = M422
            Msg0449 = M423
            Msg0450 = M424
            Msg0451 = M425
            Msg0452 = M426
            Msg0453 = M427
            Msg0454 = M428
            Msg0455 = M429
            Msg0456 = M430
            Msg0457 = M431
            Msg0458 = M432
            Msg0459 = M433
            Msg0460 = M434
            Msg0461 = M435
            Msg0462 = M436
            Msg0463 = M437
            Msg0464 = M438
            Msg0465 = M439
            Msg0466 = M440
            Msg0467 = M441
            Msg0468 = M442
            Msg0469 = M443
            Msg0470 = M444
            Msg0471 = M445
            Msg0472 = M446
            Msg0473 = M447
            Msg0474 = M448
            Msg0475 = M449
            Msg0476 = M450
            Msg0477 = M451
            Msg0478 = M452
            Msg0479 = M453
            Msg0480 = M454
            Msg0481 = M455
            Msg0482 = M456
            Msg0483 = M457
            Msg0484 = M458
            Msg0485 = M459
            Msg0486 = M460
            Msg0487 = M461
            Msg0488 = M462
            Msg0489 = M463
            Msg0490 = M464
            Msg0491 = M465
            Msg0492 = M466
            Msg0493 = M467
            Msg0494 = M468
            Msg0495 = M469
            Msg0496 = M470
            Msg0497 = M471
            Msg0498 = M472
            Msg0499 = M473
            Msg0500 = M474
            Msg0501 = M475
            Msg0502 = M476
            Msg0503 = M477
            Msg0504 = M478
            Msg0505 = M479
            Msg0506 = M480
            Msg0507 = M481
            Msg0508 = M482
            Msg0509 = M483
            Msg0510 = M484
            Msg0511 = M485
            Msg0512 = M486
            Msg0513 = M487
            Msg0514 = M488
            Msg0515 = M489
            Msg0516 = M490
            Msg0517 = M491
            Msg0518 = M492
            Msg0519 = M493
            Msg0520 = M494
            Msg0521 = M495
            Msg0522 = M496
            Msg0523 = M497
            Msg0524 = M498
            Msg0525 = M499
            Msg0526 = M500
            Msg0527 = M501
            Msg0528 = M502
            Msg0529 = M503
            Msg0530 = M504
            Msg0531 = M505
            Msg0532 = M506
            Msg0533 = M507
            Msg0534 = M508
            Msg0535 = M509
            Msg0536 = M510
            Msg0537 = M511
            Msg0538 = M512
            Msg0539 = M513
            Msg0540 = M514
            Msg0541 = M515
            Msg0542 = M516
            Msg0543 = M517
            Msg0544 = M518
            Msg0545 = M519
            Msg0546 = M520
            Msg0547 = M521
            Msg0548 = M522
            Msg0549 = M523
            Msg0550 = M524
            Msg0551 = M525
            Msg0552 = M526
            Msg0553 = M527
            Msg0554 = M528
            Msg0555 = M529
            Msg0556 = M530
            Msg0557 = M531
            Msg0558 = M532
            Msg0559 = M533
            Msg0560 = M534
            Msg0561 = M535
            Msg0562 = M536
            Msg0563 = M537
            Msg0564 = M538
            Msg0565 = M539
            Msg0566 = M540
            Msg0567 = M541
            Msg0568 = M542
            Msg0569 = M543
            Msg0570 = M544
            Msg0571 = M545
            Msg0572 = M546
            Msg0573 = M547
            Msg0574 = M548
            Msg0575 = M549
            Msg0576 = M550
            Msg0577 = M551
            Msg0578 = M552
            Msg0579 = M553
            Msg0580 = M554
            Msg0581 = M555
            Msg0582 = M556
            Msg0583 = M557
            Msg0584 = M558
            Msg0585 = M559
            Msg0586 = M560
            Msg0587 = M561
            Msg0588 = M562
            Msg0589 = M563
            Msg0590 = M564
            Msg0591 = M565
            Msg0592 = M566
            Msg0593 = M567
            Msg0594 = M568
            Msg0595 = M569
            Msg0596 = M570
            Msg0597 = M571
            Msg0598 = M572
            Msg0599 = M573
            Msg0600 = M574
            Msg0601 = M575
            Msg0602 = M576
            Msg0603 = M577
            Msg0604 = M578
            Msg0605 = M579
            Msg0606 = M580
            Msg0607 = M581
            Msg0608 = M582
            Msg0609 = M583
            Msg0610 = M584
            Msg0611 = M585
            Msg0612 = M586
            Msg0613 = M587
            Msg0614 = M588
            Msg0615 = M589
            Msg0616 = M590
            Msg0617 = M591
            Msg0618 = M592
            Msg0619 = M593
            Msg0620 = M594
            Msg0621 = M595
            Msg0622 = M596
            Msg0623 = M597
            Msg0624 = M598
            Msg0625 = M599
            Msg0626 = M600
            Msg0627 = M601
            Msg0628 = M602
            Msg0629 = M603
            Msg0630 = M604
            Msg0631 = M605
            Msg0632 = M606
            Msg0633 = M607
            Msg0634 = M608
            Msg0635 = M609
            Msg0636 = M610
            Msg0637 = M611
            Msg0638 = M612
            Msg0639 = M613
            Msg0640 = M614
            Msg0641 = M615
            Msg0642 = M616
            Msg0643 = M617
            Msg0644 = M618
            Msg0645 = M619
            Msg0646 = M620
            Msg0647 = M621
            Msg0648 = M622
            Msg0649 = M623
            ''' <summary>
            ''' Msg0651 = M625 (value 624) is the last Msg name, and M626 through M650 have none.
            ''' </summary>
            Msg0650 = M624
            Msg0651 = M625

            ' Other names that callers use, each joined to the text it stands for.
            CSV項目名エラー = Msg0379
            ''' <summary>
            ''' Names that share a value cannot be told apart once assigned. CSV項目数エラー equals
            ''' Msg0378 and M352, value 351, and any code that compares, switches on or stores the
            ''' value sees one number for all three.
            ''' </summary>
            CSV項目数エラー = Msg0378
            Comm_M8908 = Msg0386
            ''' <summary>
            ''' Confirmation11 equals Msg0194, which is M193. ShowMessage therefore gives it Yes and
            ''' No buttons through the M193 Case.
            ''' </summary>
            Confirmation11 = Msg0194
            ''' <summary>
            ''' Confirmation147 equals Msg0149, which is M148. ShowMessage shows it as a Yes/No
            ''' question.
            ''' </summary>
            Confirmation147 = Msg0149
            E0001 = Msg0005
            ''' <summary>
            ''' E000_項目が指定されていません, E0010, E006, EmptyCheck, M02_MSG004, _0, その他 and the
            ''' input-required names further down all equal Msg0001, value 0. They all show the
            ''' first text with an OK button.
            ''' </summary>
            E000_項目が指定されていません = Msg0001
            E001 = Msg0016
            E0010 = Msg0001
            E006 = Msg0001
            E026 = Msg0107
            E0288 = Msg0315
            E041 = Msg0043
            E042 = Msg0044
            E102_若い数字を入れてください = Msg0104
            E237_大きい数字を入れてください = Msg0239
            E265 = Msg0267
            E75_値を解釈できません = Msg0016
            EmptyCheck = Msg0001
            Err0075 = Msg0033
            Err425 = Msg0452
            ''' <summary>
            ''' Err426 equals Msg0053, which is M052, so ShowMessage shows it with Yes, No and the
            ''' Question icon. Err425 just above equals Msg0452 (M426), which has no Case and shows
            ''' OK.
            ''' </summary>
            Err426 = Msg0053
            Error_Fixed_Value_HalfSize = Msg0424
            Error_Form_NoMatched = Msg0004
            Error_Input_Enter_NoOmission = Msg0032
            Error_Input_Now_Less_ENG = Msg0008
            ''' <summary>
            ''' Excel作成完了, Excel出力完了 and the many other names set to Msg0018 all have value 17. That
            ''' is the value of M017, which ShowMessage shows with OK and the Information icon.
            ''' </summary>
            Excel作成完了 = Msg0018
            Excel出力完了 = Msg0018
            I00060 = Msg0018
            I0053 = Msg0055
            I0116 = Msg0118
            I016 = Msg0018
            ''' <summary>
            ''' I024 and ID024 equal Msg0026, which is M025. M025 shares a Yes/No Case with M021 in
            ''' ShowMessage.
            ''' </summary>
            I024 = Msg0026
            I261 = Msg0263
            I264 = Msg0266
            ''' <summary>
            ''' I261, I264 and I267 equal Msg0263, Msg0266 and Msg0269, which are M262, M265 and
            ''' M268. ShowMessage shows each of these with OK and Information.
            ''' </summary>
            I267 = Msg0269
            ID016 = Msg0018
            ID024 = Msg0026
            Info00038 = Msg0311
            ''' <summary>
            ''' M00231 equals Msg0357, which is M331, so ShowMessage asks Yes or No for it. It
            ''' shares the M prefix with the positional members but is a separate alias.
            ''' </summary>
            M00231 = Msg0357
            ''' <summary>
            ''' M0028 is not M028: it equals Msg0030, value 28, the same as M029, while M028 is 27.
            ''' </summary>
            M0028 = Msg0030
            M0031 = Msg0033
            M0070 = Msg0018
            ''' <summary>
            ''' M0163 equals Msg0111, which is M110. ShowMessage shows it with OK and the
            ''' Information icon.
            ''' </summary>
            M0163 = Msg0111
            M01_S003 = Msg0018
            M02_MSG004 = Msg0001
            M03_MSG004 = Msg0033
            M0642 = Msg0625
            MSG0043I = Msg0597
            MSG020_FORMCLEAR = Msg0022
            MSG040S = Msg0095
            ''' <summary>
            ''' MSG088 equals Msg0090, which is M089, so ShowMessage shows it as a Yes/No question.
            ''' </summary>
            MSG088 = Msg0090
            MSG297 = Msg0324
            MSG299 = Msg0326
            ''' <summary>
            ''' MSG354 equals Msg0381, which is M355 with OK and Cancel buttons. A caller must test
            ''' its result for OK or Cancel.
            ''' </summary>
            MSG354 = Msg0381
            MSG394 = Msg0421
            MSG431 = Msg0458
            MSG537 = Msg0541
            MSG560 = Msg0564
            MSG_EXIST_EXCEL = Msg0018
            Message154 = Msg0156
            Message172 = Msg0174
            Msg140 = Msg0142
            Msg16 = Msg0018
            Msg355 = Msg0382
            Msg532 = Msg0536
            ''' <summary>
            ''' MsgYesNo71 equals Msg0073, which is M072, and its Case in ShowMessage does give Yes
            ''' and No.
            ''' </summary>
            MsgYesNo71 = Msg0073
            Msg_ExcelOut = Msg0018
            Normal_Info_Save = Msg0142
            ''' <summary>
            ''' Normal_Question_Close equals Msg0439, which is M413. The same holds for キャンセル処理 and
            ''' 確認_閉じる further down, so all three show Yes and No in ShowMessage.
            ''' </summary>
            Normal_Question_Close = Msg0439
            PPリスト使用教科 = Msg0459
            PRJ_LOGON_Cドライブを指定したときのエラーメッセージ = Msg0337
            ''' <summary>
            ''' PRJ_LOGON_LocalCopy_注意 equals Msg0451, which is M425, a Yes/No question in
            ''' ShowMessage.
            ''' </summary>
            PRJ_LOGON_LocalCopy_注意 = Msg0451
            PRJ_LOGON_データ移動確認 = Msg0363
            PRJ_LOGON_パス変更終了 = Msg0434
            PRJ_LOGON_ファイルが使用中の為コピーできない = Msg0402
            ''' <summary>
            ''' PRJ_LOGON_ファイルが存在_上書き (Msg0362, M336) and PRJ_LOGON_データ移動確認 (Msg0363, M337) are both
            ''' Yes/No questions in ShowMessage.
            ''' </summary>
            PRJ_LOGON_ファイルが存在_上書き = Msg0362
            PRJ_LOGON_指定フォルダ存在しない = Msg0415
            PRJ_LOGON_移動先が現在の保存先と同じ = Msg0360
            PRJ_LOGON_通知作成起動中 = Msg0361
            Q0004 = Msg0005
            Q0005 = Msg0018
            ''' <summary>
            ''' Q010 equals Msg0099 (M098), and Q03 equals Msg0063 (M062). Both have Yes/No Cases in
            ''' ShowMessage.
            ''' </summary>
            Q010 = Msg0099
            Q03 = Msg0063
            Q259 = Msg0261
            Q260 = Msg0262
            Q262 = Msg0264
            Q263 = Msg0265
            Q266 = Msg0268
            XXXが入力されていません_XXは必ず入力してください = Msg0032
            XXはYよりも大きい値を入力してください = Msg0243
            Z118 = Msg0624
            ''' <summary>
            ''' _0 has value 0. That is also the value of any メッセージID variable or field that was
            ''' never assigned, so such a variable equals M001, Msg0001 and every alias of them.
            ''' </summary>
            _0 = Msg0001
            _0121 = Msg0123
            _0174 = Msg0176
            _0177 = Msg0179
            _0187 = Msg0189
            _0244 = Msg0246
            _0341 = Msg0368
            _0342 = Msg0369
            _0343 = Msg0370
            _0362 = Msg0389
            _0372 = Msg0399
            _0376 = Msg0403
            _0400 = Msg0489
            _0405 = Msg0432
            _0416 = Msg0443
            _101 = Msg0103
            _104 = Msg0106
            _107 = Msg0109
            _109 = Msg0111
            _110 = Msg0112
            _111 = Msg0113
            _16 = Msg0018
            _28 = Msg0030
            _297 = Msg0324
            ''' <summary>
            ''' _298 equals Msg0325 (M299) and _299 equals Msg0326 (M300), both with OK and Cancel.
            ''' _297 above equals Msg0324 (M298), with OK and Information.
            ''' </summary>
            _298 = Msg0325
            _299 = Msg0326
            _300 = Msg0327
            _301 = Msg0328
            _302 = Msg0329
            _365 = Msg0392
            _377 = Msg0404
            _381 = Msg0408
            _4 = Msg0005
            ''' <summary>
            ''' _401 equals Msg0513, which is M487. That value is shared with the several
            ''' year-mismatch names further down, and it has no Case, so it shows OK.
            ''' </summary>
            _401 = Msg0513
            _415 = Msg0442
            ''' <summary>
            ''' _447 equals Msg0474, which is M448, a Yes/No question in ShowMessage.
            ''' </summary>
            _447 = Msg0474
            _535 = Msg0539
            _638 = Msg0621
            _639 = Msg0622
            ''' <summary>
            ''' _648 equals Msg0631, which is M605, a Yes/No question in ShowMessage.
            ''' </summary>
            _648 = Msg0631
            すでに存在するデータの上書き = Msg0185
            すでに道徳設定が存在しています_再計算してもよろしいですか_ = Msg0638
            その他 = Msg0001
            その他エラーメッセージ = Msg0005
            その操作は指定列数までしかできません = Msg0019
            インポートしました = Msg0335
            エクセルファイル保存先 = Msg0018
            エクセル完了 = Msg0018
            オペレーション結果 = Msg0095
            キャンセル処理 = Msg0439
            クラスデータが存在しません = Msg0467
            クラス内全員の一括診断文読込み = Msg0257
            クラス選択エラー = Msg0472
            クリア_OK_CANCEL = Msg0022
            クリア処理2 = Msg0194
            クリア確認 = Msg0114
            コピー元の担当に選択中の教科の情報がない = Msg0470
            コントロールに値がセットされていません = Msg0005
            シートの内容が不正です = Msg0621
            シート名使用不可文字 = Msg0417
            チェック_和暦表示_データなし = Msg0067
            チェック_和暦表示_更新不可 = Msg0061
            チェック_西暦表示_データなし = Msg0066
            チェック_西暦表示_更新不可 = Msg0060
            デフォルトのデータやWin版の古い立ち上げをしている = Msg0472
            データの読み込みを行いますか = Msg0334
            データインポート確認 = Msg0334
            データベースが存在しません = Msg0416
            データ書き出しエラー = Msg0402
            バイト数超過エラー = Msg0008
            バックアップの設定 = Msg0339
            バックアップファイル読込不可 = Msg0410
            バックアップフォルダ_ドライブ = Msg0337
            バックアップフォルダなし = Msg0409
            バックアップフォルダ書込不可 = Msg0411
            パスワード文字数未満メッセージ = Msg0123
            パスワード未設定 = Msg0356
            パスワード誤り = Msg0176
            パラメータ１はパラメータ２以下です = Msg0103
            ファイルが存在しません = Msg0154
            ファイルの作成ができませんでした_処理を中止します = Msg0402
            フォルダがありません = Msg0336
            フォルダが存在しません = Msg0154
            フォルダは指定できません = Msg0441
            フルリストア処理_ = Msg0371
            メッセージ121 = Msg0123
            メッセージ174 = Msg0176
            メッセージ177 = Msg0179
            メッセージ28 = Msg0030
            メッセージ398 = Msg0425
            リストア完了_3CLASS再起動_ = Msg0373
            ログを書き出しました = Msg0397
            ログオフ = Msg0333
            一括クリア = Msg0022
            一括診断文読込み = Msg0255
            上書き = Msg0405
            不正な値です_ = Msg0616
            人数制限数を超えています = Msg0078
            代入エラー = Msg0532
            使用できない文字 = Msg0009
            保存が終わりました = Msg0142
            保存しました = Msg0142
            保存エラー = Msg0338
            保存完了 = Msg0142
            保存確認 = Msg0435
            値大小 = Msg0104
            先生名異常 = Msg0352
            入力されていません = Msg0179
            入力してください = Msg0001
            入力してください_ = Msg0001
            入力エラー = Msg0016
            入力パスワードエラー = Msg0123
            入力必須 = Msg0001
            入力文字チェック種別しバリデート = Msg0016
            入力済み = Msg0001
            入力誤り = Msg0417
            入力項目がありません = Msg0005
            入力０ = Msg0005
            全て印刷画面の出力対象に該当がいません_メッセージ = Msg0160
            全データ異常 = Msg0354
            全校管理をコピーしますか = Msg0125
            全科目は教科選択できない = Msg0349
            全角文字以内 = Msg0008
            処理が終了しました = Msg0095
            処理完了 = Msg0018
            処理実行の確認 = Msg0022
            処理終了メッセージ = Msg0018
            出力完了 = Msg0018
            初期設定なし = Msg0120
            前年度データを上書きしますか = Msg0124
            前年度データを取込完了しました = Msg0126
            前年度項目コピー確認 = Msg0076
            前後児童データチェックエラー = Msg0158
            前後児童変換エラー = Msg0158
            単元コード削除済み = Msg0035
            単元未登録 = Msg0035
            単元選択 = Msg0005
            印刷シート名にシートに使えない文字が含まれています = Msg0417
            問_000_上書き = Msg0214
            問_002_かんたん入力設定 = Msg0435
            変更破棄確認あり = Msg0589
            変更確認 = Msg0052
            大小関係エラー2 = Msg0243
            大小関係一般 = Msg0243
            学年度も一致しません = Msg0591
            孫の画面戻り = Msg0105
            完了メッセージ = Msg0018
            対象1件選択してください = Msg0082
            専科照合で不明のまま終了時サイン = Msg0357
            左側に戻せません = Msg0017
            年度が異なるファイルを読み込む事は出来ません = Msg0513
            年度すり替えエラー = Msg0513
            年度の異なるDB = Msg0513
            年度の異なるファイルを読み込もうとしています_処理を中止します = Msg0513
            年度不一致エラー = Msg0513
            年度不備 = Msg0513
            復元処理_ = Msg0371
            復元完了_3CLASS再起動_ = Msg0373
            必須チェック一般 = Msg0032
            必須入力 = Msg0032
            必須入力です = Msg0032
            必須未入力 = Msg0032
            情報17 = Msg0331
            情報18 = Msg0332
            指定されたシートはクラス情報が異なっています = Msg0622
            指定された名前は存在しません_ = Msg0509
            指定された期間と一致しません = Msg0626
            指定ファイルエラー = Msg0127
            指定学期単元なし = Msg0470
            指定教科の評語はクリアできません = Msg0387
            指定範囲属性エラー = Msg0027
            数値のみ = Msg0016
            数値範囲チェック = Msg0107
            文字数が一致していません = Msg0008
            文字数が大きすぎます = Msg0102
            文字数が長すぎます = Msg0008
            文字数オーバー = Msg0008
            文字数オーバーメッセージ = Msg0008
            新モード_認証用パス通過 = Msg0642
            新モード起動_本体テストNG = Msg0641
            書き出し完了 = Msg0018
            書き込み権限がありません = Msg0338
            未チェック = Msg0005
            未入力エラー = Msg0032
            未入力チェック = Msg0005
            未選択エラー = Msg0005
            業者Ver以降の更新プログラムでバックアップされたデータのため_ = Msg0455
            正常処理I0004 = Msg0018
            正常終了 = Msg0018
            汎用警告 = Msg0092
            点消去確認 = Msg0056
            点消去確認2 = Msg0057
            申し訳ありません__貼り付け範囲の列数を超えているため処理できません__範囲を狭めてください_ = Msg0020
            異なるバージョンのファイルを読み込もうとしています_処理を中止します = Msg0127
            確認_クリア = Msg0022
            確認_閉じる = Msg0439
            確認i = Msg0005
            禁止先頭末尾 = Msg0011
            終了 = Msg0018
            補助単元対象学期成績あり = Msg0408
            言葉中抜きセット済 = Msg0060
            言葉中抜きセット済2 = Msg0066
            言葉中抜き解除 = Msg0061
            言葉中抜き解除2 = Msg0067
            設定不備 = Msg0070
            診断文全件再読込 = Msg0255
            該当データの印刷完了 = Msg0018
            読み込み完了 = Msg0111
            読込ファイル異常 = Msg0351
            読込不可 = Msg0354
            読込処理異常終了 = Msg0426
            警告20 = Msg0513
            警告21 = Msg0356
            警告56 = Msg0123
            警告641 = Msg0624
            警告75 = Msg0402
            警告e0007 = Msg0033
            警告保留640 = Msg0623
            貼り付け処理確認1 = Msg0414
            通知表データエラー = Msg0305
            週案のみ異常 = Msg0353
            違う年度で書き出したデータ = Msg0351
            適正なDBファイルでは無いため_ = Msg0400
            選択された項目は貼り付けられません = Msg0021
            選択されていない = Msg0081
            選択したデータはコピー用のデータではありません = Msg0354
            選択した学期にデータが存在しています = Msg0108
            選択してください = Msg0005
            選択してください_ = Msg0005
            選択単元数Over = Msg0039
            選択解除確認_Q = Msg0080
            都度照合で担任と専科の関連がないのサイン = Msg0358
            配点エラー = Msg0107
            配点エラー3 = Msg0107
            前期の素点データと重み情報を引き継ぎます = Msg0117
            数字はなに入力エラー = Msg0032
            数字をどれ以下に入力エラー = Msg0102
        End Enum
        ' *************************************************
        ' 機能－　メッセージ表示処理
        ' 引数　－　メッセージID定数
        ' 戻値　－　ダイアログ結果
        ' *************************************************
        Public Function ShowMessageEx(ByVal f As Form, ByVal e As メッセージID, ByVal ParamArray m As String()) As DialogResult
            ' This overload always shows a single OK button with the Exclamation icon, whatever
            ' the ID. It does not consult the per-ID button table in ShowMessage.
            Return ShowMessageEx(f, e, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, m)
        End Function
        ''' <summary>
        ''' Here the caller chooses buttons and icon, and the per-ID table in ShowMessage is not
        ''' used. The same ID can therefore show different buttons depending on which entry point
        ''' shows it. Placeholders here are "{0}", "{1}" and so on, filled from m in order.
        ''' </summary>
        Public Function ShowMessageEx(ByVal f As Form, ByVal e As メッセージID, ByVal b As MessageBoxButtons, ByVal i As MessageBoxIcon, ByVal ParamArray m As String()) As DialogResult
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
            ' The method lookup runs again on every call, with nothing cached. A form whose
            ' GetWindow result changes between calls therefore gets the current owner each time.
            If Not winMethod Is Nothing Then
                ' If GetWindow itself throws, Invoke wraps the exception in a
                ' TargetInvocationException, and this overload does not catch it. If GetWindow
                ' returns Nothing, CType gives Nothing and that is what MessageBox.Show receives
                ' as owner.
                winObj = CType(winMethod.Invoke(f, New Object() {}), Form)
            End If

            'メッセージの表示
            Dim result As DialogResult = DialogResult.None
            ' For M507 the second button is the default instead of the first. In this overload b
            ' comes from the caller, so which button that is depends on b; with YesNo it is No.
            If e = メッセージID.M507 Then  'M507MD0（仕入単価変更時）
                ' Button2 means the second button in the order of b: No for YesNo and YesNoCancel,
                ' Cancel for OKCancel.
                result = MessageBox.Show(winObj, Message, Title, b, i, MessageBoxDefaultButton.Button2)
            Else
                ' Every ID other than M507 and its alias Msg0533 keeps the first button as
                ' default, so pressing Enter chooses the first button of b.
                result = MessageBox.Show(winObj, Message, Title, b, i)
            End If
            ' Both branches assign result, so the None it started with is never returned here.
            Return result
        End Function
        ''' <summary>
        ''' This is the main overload: it gets the text for e, picks buttons and icon from the
        ''' table, fills up to three "***" markers and shows the dialog over the owner found through
        ''' GetWindow. It returns the button pressed, or Abort when messages are switched off.
        ''' </summary>
        Public Function ShowMessage(ByVal frmObj As Form, ByVal e As メッセージID, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As DialogResult

            ' Inside the Try, the steps run in this order: suppression test, text lookup, title,
            ' button table, marker filling, owner lookup, then the dialog. If any step throws,
            ' nothing has been shown yet.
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

                    ' M003, also Msg0003, has value 2. It shows Yes and No, so when shown it
                    ' returns Yes or No.
                    Case メッセージID.M003
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M011 is Msg0012, value 10, so a caller passing the number 10 reaches this
                    ' Case.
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
                    ' M017 is the value of Msg0018 and of its many aliases, such as 処理完了, 出力完了,
                    ' 正常終了, 終了, Q0005, I016 and _16. All of them keep the single OK button and
                    ' show the Information icon.
                    Case メッセージID.M017
                        ico = MessageBoxIcon.Information
                    ' Several IDs can share one Case, as here. Select Case runs only the first
                    ' Case that matches, so an ID listed again further down would be ignored
                    ' there.
                    Case メッセージID.M021, メッセージID.M025
                        ' M021 is Msg0022 and so also 一括クリア, 確認_クリア, 処理実行の確認, MSG020_FORMCLEAR and
                        ' クリア_OK_CANCEL. Despite that last name, it shows Yes and No and returns
                        ' Yes or No. M025 covers Msg0026, I024 and ID024.
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M023 is Msg0024 and M024 is Msg0025. Both keep the OK button and change only
                    ' the icon.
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
                    ' M052 is Msg0053 and Err426, so those names ask Yes or No.
                    Case メッセージID.M052
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M055 is Msg0056 and 点消去確認.
                    Case メッセージID.M055
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M056 is Msg0057 and 点消去確認2.
                    Case メッセージID.M056
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M058
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M059 is Msg0060, which is also チェック_西暦表示_更新不可 and 言葉中抜きセット済.
                    Case メッセージID.M059
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M060 is Msg0061, which is also チェック_和暦表示_更新不可 and 言葉中抜き解除.
                    Case メッセージID.M060
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M062
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M063
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M065 is Msg0066, which is also チェック_西暦表示_データなし and 言葉中抜きセット済2.
                    Case メッセージID.M065
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M066 is Msg0067, which is also チェック_和暦表示_データなし and 言葉中抜き解除2.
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
                    ' M075 is Msg0076 and 前年度項目コピー確認.
                    Case メッセージID.M075
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M076
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M078 is Msg0079. M077 just before it (Msg0078, 人数制限数を超えています) has no Case and
                    ' shows OK only.
                    Case メッセージID.M078
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M079 is Msg0080 and 選択解除確認_Q.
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
                    ' M089 is Msg0090 and MSG088.
                    Case メッセージID.M089
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M090
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M091
                        ' M091 is Msg0092 and 汎用警告. This is the only Case that uses the Error
                        ' icon, and it keeps the OK button.
                        ico = MessageBoxIcon.Error
                    Case メッセージID.M094
                        ' M094 is Msg0095, which is also 処理が終了しました, オペレーション結果 and MSG040S.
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
                    ' M098 is Msg0099 and Q010.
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
                    ' M108 is Msg0109 and _107.
                    Case メッセージID.M108
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M109
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M110 is Msg0111, which is also 読み込み完了, M0163 and _109.
                    Case メッセージID.M110
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M113
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M113 is Msg0114 and クリア確認.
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
                    ' M123 is Msg0124 and 前年度データを上書きしますか.
                    Case メッセージID.M123
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M124 is Msg0125 and 全校管理をコピーしますか.
                    Case メッセージID.M124
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M125 is Msg0126 and 前年度データを取込完了しました, shown with OK and Information.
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
                    ' M141 is Msg0142, which is also 保存しました, 保存完了, 保存が終わりました, 保存が終わりました,
                    ' Normal_Info_Save and Msg140. All of them show OK with Information.
                    Case メッセージID.M141
                        ico = MessageBoxIcon.Information
                    ' M146 is the only ID with YesNoCancel. Its callers can receive Yes, No or
                    ' Cancel and have to handle all three.
                    Case メッセージID.M146
                        ' Only M146 and its Msg0147 reach these three buttons, because no other
                        ' alias is set to Msg0147.
                        btn = MessageBoxButtons.YesNoCancel
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M147
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M148 is Msg0149 and Confirmation147.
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
                    ' M173 is Msg0174 and Message172.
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
                    ' M184 is Msg0185 and すでに存在するデータの上書き.
                    Case メッセージID.M184
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M186
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M188 is Msg0189 and _0187.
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
                    ' M193 is Msg0194, which is also Confirmation11 and クリア処理2.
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
                    ' M213 is Msg0214 and 問_000_上書き.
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

                    ' M245 is Msg0246 and _0244, shown with OK and Information.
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
                        ' M250 sets only the icon, to the same Exclamation as the default, so it
                        ' ends up exactly as an ID without a Case.
                        ico = MessageBoxIcon.Exclamation

                    ' M254 is Msg0255, which is also 一括診断文読込み and 診断文全件再読込.
                    Case メッセージID.M254
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M255
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    ' M256 is Msg0257 and クラス内全員の一括診断文読込み.
                    Case メッセージID.M256
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M257
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M258
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    ' M260 is Msg0261 and Q259.
                    Case メッセージID.M260
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M261 is Msg0262 and Q260.
                    Case メッセージID.M261
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M262 is Msg0263 and I261, shown with OK and Information.
                    Case メッセージID.M262
                        ico = MessageBoxIcon.Information
                    ' M263 is Msg0264 and Q262.
                    Case メッセージID.M263
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M264 is Msg0265 and Q263.
                    Case メッセージID.M264
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M265 is Msg0266 and I264.
                    Case メッセージID.M265
                        ico = MessageBoxIcon.Information
                    ' M267 is Msg0268 and Q266.
                    Case メッセージID.M267
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M268 is Msg0269 and I267.
                    Case メッセージID.M268
                        ico = MessageBoxIcon.Information
                    ' M269 is Msg0280, the first Msg name after the gap at 0270, and M270 below is
                    ' Msg0281.
                    Case メッセージID.M269
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M270
                        ico = MessageBoxIcon.Information

                    Case メッセージID.M273
                        ico = MessageBoxIcon.Information
                    ' M274 is Msg0285, the last Msg name before the gap at 0286, and it asks Yes
                    ' or No.
                    Case メッセージID.M274
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M275 is Msg0301, the first Msg name after that gap.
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
                    ' M298 is Msg0324, which is also MSG297 and _297.
                    Case メッセージID.M298
                        ico = MessageBoxIcon.Information
                    ' The OKCancel IDs (M299, M300, M304, M315, M316, M355) return OK or Cancel,
                    ' never Yes or No. Callers must compare against OK or Cancel, not Yes or No.
                    Case メッセージID.M299
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Information
                    ' M299 above is Msg0325 and _298. M300 here is Msg0326, which is also MSG299
                    ' and _299.
                    Case メッセージID.M300
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M301
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M302
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M303
                        ico = MessageBoxIcon.Information
                    ' M304 is Msg0330. It pairs OK and Cancel with the Question icon.
                    Case メッセージID.M304
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M305
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M306
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M307
                        ico = MessageBoxIcon.Information
                    ' M308 is Msg0334, which is also データの読み込みを行いますか and データインポート確認.
                    Case メッセージID.M308
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M309 is Msg0335 and インポートしました.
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
                    ' M330 is Msg0356, which is also パスワード未設定 and 警告21.
                    Case メッセージID.M330
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M331 is Msg0357, which is also M00231 and 専科照合で不明のまま終了時サイン.
                    Case メッセージID.M331
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M332 is Msg0358 and 都度照合で担任と専科の関連がないのサイン.
                    Case メッセージID.M332
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M333
                        ico = MessageBoxIcon.Information

                    ' M336 is Msg0362 and PRJ_LOGON_ファイルが存在_上書き.
                    Case メッセージID.M336
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M337 is Msg0363 and PRJ_LOGON_データ移動確認.
                    Case メッセージID.M337
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M339
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Exclamation
                    ' M342 is Msg0368 and _0341. M343 and M344 below are _0342 and _0343.
                    Case メッセージID.M342
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M343
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M344
                        ico = MessageBoxIcon.Information
                    ' M345 is Msg0371, which is also フルリストア処理_ and 復元処理_.
                    Case メッセージID.M345
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M347 is Msg0373, which is also リストア完了_3CLASS再起動_ and 復元完了_3CLASS再起動_.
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
                    ' M355 is Msg0381 and MSG354.
                    Case メッセージID.M355
                        btn = MessageBoxButtons.OKCancel
                        ico = MessageBoxIcon.Information
                    ' M356 is Msg0382 and Msg355.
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
                    ' M382 is Msg0408, which is also 補助単元対象学期成績あり and _381.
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
                    ' M408 is Msg0434 and PRJ_LOGON_パス変更終了.
                    Case メッセージID.M408
                        ico = MessageBoxIcon.Information
                    ' M409 is Msg0435, which is also 保存確認 and 問_002_かんたん入力設定.
                    Case メッセージID.M409
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M411
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M412
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M413 is Msg0439, which is also Normal_Question_Close, キャンセル処理 and 確認_閉じる.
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
                    ' M425 is Msg0451 and PRJ_LOGON_LocalCopy_注意.
                    Case メッセージID.M425
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M430
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M432 is Msg0458 and MSG431.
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
                    ' M448 is Msg0474 and _447.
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
                        ' M507 is also Msg0533. Both reach this Case and the Button2 test below,
                        ' because the comparisons are by value.
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M508
                        ico = MessageBoxIcon.Information
                    ' M515 is Msg0541 and MSG537.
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

                    ' M563 is Msg0589 and 変更破棄確認あり.
                    Case メッセージID.M563
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M572
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    Case メッセージID.M574
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question

                    ' M556 is Msg0582 and M575 is Msg0601. Both keep OK with Information.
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
                    ' M605 is Msg0631 and _648.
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
                    ' M612 is Msg0638 and すでに道徳設定が存在しています_再計算してもよろしいですか_.
                    Case メッセージID.M612
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    Case メッセージID.M613
                        ico = MessageBoxIcon.Information
                    Case メッセージID.M614
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                    ' M615 is Msg0641 and 新モード起動_本体テストNG. M616, which is Msg0642, has no Case.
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

                    ' M626 and the later Cases have no Msg name, so only their own M names or
                    ' their numbers reach them.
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

                    ' M638, value 637, is the last Case. Every ID after it, up to M650, uses the
                    ' OK default.
                    Case メッセージID.M638
                        btn = MessageBoxButtons.YesNo
                        ico = MessageBoxIcon.Question
                End Select

                ' This overload fills the literal marker "***", not "{n}". A "{0}" in the text
                ' stays unchanged here, and a "***" stays unchanged through ShowMessageEx, so a
                ' message's text has to use the marker style of the method that shows it.
                Dim x As Integer = 0
                ' Each pass searches the whole rebuilt message from its start, not from the end of
                ' the previous replacement.
                Do
                    'パラメタ部置き換え処理
                    'パラメタ初期化
                    Dim param1 As String = String.Empty
                    ' Every branch that continues the loop sets both parts, so these empty
                    ' starting values are never used. Declared inside the Do, they are created
                    ' again on each pass.
                    Dim param2 As String = String.Empty

                    'パラメタ文字列検索
                    Dim pos As Integer = Message.IndexOf("***")
                    ' With no "***" in the text the loop ends on the first pass, and the message
                    ' stays as ToMessage returned it.
                    If pos < 0 Then
                        ' When the loop leaves here, x holds how many markers were filled: 0, 1 or
                        ' 2. With three filled, the loop leaves through the x = 3 test instead.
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
                        ' Because the search restarts at the front, a "***" inside arg1 counts as
                        ' the next marker. For "A***B***C" with arg1 = "x***" and arg2 = "y", the
                        ' first pass gives "Ax***B***C" and the second gives "AxyB***C". The third
                        ' pass then puts arg3 into the last marker.
                        Case 2 : Message = param1 + arg2 + param2
                        ' The third replacement is the last one, because the x = 3 test below ends
                        ' the loop right after it.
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
                ' The suppression test returns before this line, so a Nothing frmObj throws here
                ' only when messages are switched on.
                Dim winTarget As System.Type = frmObj.GetType()
                Dim winMethod As System.Reflection.MethodInfo = winTarget.GetMethod("GetWindow")
                If Not winMethod Is Nothing Then
                    ' As in ShowMessageEx, an exception thrown inside GetWindow arrives wrapped in
                    ' a TargetInvocationException, and the Catch below rethrows it as is.
                    winObj = CType(winMethod.Invoke(frmObj, New Object() {}), Form)
                End If

                'メッセージの表示
                Dim result As DialogResult = DialogResult.None
                ' M507 is YesNo in the table above, so here No is the default button and pressing
                ' Enter answers No. Another ID needing the same default must be added both here
                ' and to the matching test in ShowMessageEx.
                If e = メッセージID.M507 Then  'M507MD0（仕入単価変更時）
                    ' Here btn for M507 always comes from its YesNo Case, so Button2 is always No.
                    result = MessageBox.Show(winObj, Message, Title, btn, ico, MessageBoxDefaultButton.Button2)
                Else
                    ' For every other ID the first button is the default: Yes for the YesNo and
                    ' YesNoCancel Cases, OK for all others.
                    result = MessageBox.Show(winObj, Message, Title, btn, ico)
                End If
                ' The value returned is always one of the buttons btn allows. So a caller can test
                ' only for results that its ID's Case permits.
                Return result

            Catch ex As Exception
                ' Throw with no argument rethrows the same exception with its original stack
                ' trace. Errors from ToMessage, the reflection call or MessageBox reach the caller
                ' unchanged, and the Try adds no handling of its own.
                Throw
            End Try

        End Function

        ''' <summary>
        ''' Every ShowMessage overload ends in the five-argument version. Suppression, the button
        ''' table, marker filling and the M507 default therefore apply the same way whichever
        ''' overload a caller uses.
        ''' </summary>
        Public Function ShowMessage(ByVal frmObj As Form, ByVal e As メッセージID) As DialogResult
            Try
                ' Missing arguments are passed as String.Empty, so any "***" in the text (up to
                ' three) is removed rather than shown.
                Dim result As DialogResult = ShowMessage(frmObj, e, String.Empty, String.Empty, String.Empty)

                Return result
            Catch ex As Exception
                ' This Catch rethrows the way the five-argument overload does, so the wrapper adds
                ' a stack frame and nothing else.
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Worked example: for a text "*** of ***" with arg1 = "5", the result is "5 of ". The
        ''' second marker is removed, not left as asterisks.
        ''' </summary>
        Public Function ShowMessage(ByVal frmObj As Form, ByVal e As メッセージID, ByVal arg1 As String) As DialogResult

            Try
                ' arg1 fills the first marker; a second or third marker, if present, is removed
                ' because its argument is String.Empty.
                Dim result As DialogResult = ShowMessage(frmObj, e, arg1, String.Empty, String.Empty)

                Return result
            Catch ex As Exception
                ' This rethrows the exception from the five-argument call unchanged.
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Worked example: for a text "*** to ***" with arg1 = "1" and arg2 = "9", the result is "1
        ''' to 9".
        ''' </summary>
        Public Function ShowMessage(ByVal frmObj As Form, ByVal e As メッセージID, ByVal arg1 As String, ByVal arg2 As String) As DialogResult

            Try
                ' arg1 and arg2 fill the first two markers; a third marker, if present, is
                ' removed.
                Dim result As DialogResult = ShowMessage(frmObj, e, arg1, arg2, String.Empty)

                Return result
            Catch ex As Exception
                ' This rethrows the exception from the five-argument call unchanged.
                Throw
            End Try
        End Function
    End Module
End Namespace
