''' <summary>
''' Stores and reads four settings in an INI file beside the program through the Windows
''' profile-string functions, and holds a fixed integer table read by index. Each Get method reads
''' one fixed section and key into a 255-character buffer and keeps only the characters the call
''' reports. Each Save method writes one public field under the same section and key, so the caller
''' must set that field before calling Save. The constructor sets ConfigName and fills the table, so
''' every read and write uses the file chosen there unless a caller changes ConfigName.
''' </summary>
Public Class INI
    ''' <summary>
    ''' Every Get and Save passes this path; if the file does not exist, each Get returns "" because
    ''' the call falls back to the empty default and reports 0 characters.
    ''' </summary>
    Public ConfigName As String 'Path of the config file
    ''' <summary>
    ''' Written by KeySave to [Activation] UserID; KeyGet does not fill it but returns the stored
    ''' text.
    ''' </summary>
    Public KeyValue As String 'holds our Key
    ''' <summary>
    ''' Written by BeginTempSave as text; nothing here checks that it is a number.
    ''' </summary>
    Public TemperatureValue As String
    Public FinishOrderValue As String
    ''' <summary>
    ''' Boolean, but it is stored as text: LongTempChartSave turns it into "True" or "False".
    ''' </summary>
    Public TempChartLengthValue As Boolean
    ''' <summary>
    ''' ANSI call that fills the passed string buffer and returns how many characters it copied, not
    ''' counting the terminating null, so a value longer than Max_Value - 1 characters comes back
    ''' cut short.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal strSectionName As String, ByVal strKeyName As String, ByVal strDefault As String, ByVal strKeyValue As String, ByVal Max_Value As Integer, ByVal strConfigName As String) As Integer
    ''' <summary>
    ''' Creates the file and section if needed; the returned success flag is ignored by every Save
    ''' method here.
    ''' </summary>
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal strSectionName As String, ByVal strKeyName As String, ByVal strKeyValue As String, ByVal strConfigName As String) As Integer
    ' Function to read the Key out of the config file
    Public Function KeyGet() As String
        ' Reads UserID from [Activation]; a missing file, section or key, or an empty value, all
        ' give "".
        Dim strSectionName As String
        Dim strKeyName As String
        Dim strDefaultValue As String
        Dim strKeyValue As String
        Dim lngCharCount As Long
        Dim lngMaxValueLen As Integer
        strSectionName = "Activation"
        strKeyName = "UserID"
        strDefaultValue = ""
        ' 255 spaces give the call room to write into; after it returns, everything past the
        ' reported count is leftover padding.
        strKeyValue = Space(255)
        lngMaxValueLen = Len(strKeyValue)
        lngCharCount = GetPrivateProfileString(strSectionName, strKeyName, strDefaultValue, strKeyValue, lngMaxValueLen, ConfigName)
        If lngCharCount > 0 Then
            ' Example: a stored value ABC gives a count of 3, so Left keeps ABC and drops the null
            ' and the trailing spaces.
            KeyGet = Left(strKeyValue, lngCharCount)
        Else
            KeyGet = ""
        End If
        Exit Function
    End Function
    ''' <summary>
    ''' Writes KeyValue as it stands; set KeyValue before calling, because a value left as Nothing
    ''' is passed as a null pointer, and the API then deletes the key.
    ''' </summary>
    Public Sub KeySave()
        Dim strSectionName As String
        Dim strKeyName As String
        Dim strKeyValue As String
        strSectionName = "Activation"
        strKeyName = "UserID"
        strKeyValue = Me.KeyValue
        WritePrivateProfileString(strSectionName, strKeyName, strKeyValue, ConfigName)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Same read pattern for [BeginTemperature] BeginTemp; the text is returned unparsed, so
    ''' callers convert it themselves.
    ''' </summary>
    Public Function BeginTempGet() As String
        Dim strSectionName As String
        Dim strKeyName As String
        Dim strDefaultValue As String
        Dim strKeyValue As String
        Dim lngCharCount As Long
        Dim lngMaxValueLen As Integer
        strSectionName = "BeginTemperature"
        strKeyName = "BeginTemp"
        strDefaultValue = ""
        strKeyValue = Space(255)
        lngMaxValueLen = Len(strKeyValue)
        lngCharCount = GetPrivateProfileString(strSectionName, strKeyName, strDefaultValue, strKeyValue, lngMaxValueLen, ConfigName)
        If lngCharCount > 0 Then
            BeginTempGet = Left(strKeyValue, lngCharCount)
        Else
            BeginTempGet = ""
        End If
        Exit Function
    End Function
    ''' <summary>
    ''' Pairs with BeginTempGet; writes TemperatureValue, so set that field first.
    ''' </summary>
    Public Sub BeginTempSave()
        Dim strSectionName As String
        Dim strKeyName As String
        Dim strKeyValue As String
        strSectionName = "BeginTemperature"
        strKeyName = "BeginTemp"
        strKeyValue = Me.TemperatureValue
        WritePrivateProfileString(strSectionName, strKeyName, strKeyValue, ConfigName)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Section and key names contain spaces and are passed as they stand; they must match
    ''' FinishOrderSave exactly or the two will not find each other's value.
    ''' </summary>
    Public Function FinishOrderGet() As String
        Dim strSectionName As String
        Dim strKeyName As String
        Dim strDefaultValue As String
        Dim strKeyValue As String
        Dim lngCharCount As Long
        Dim lngMaxValueLen As Integer
        strSectionName = "Finish Order"
        strKeyName = "Finish Order Option"
        strDefaultValue = ""
        strKeyValue = Space(255)
        lngMaxValueLen = Len(strKeyValue)
        lngCharCount = GetPrivateProfileString(strSectionName, strKeyName, strDefaultValue, strKeyValue, lngMaxValueLen, ConfigName)
        If lngCharCount > 0 Then
            FinishOrderGet = Left(strKeyValue, lngCharCount)
        Else
            FinishOrderGet = ""
        End If
        Exit Function
    End Function
    ''' <summary>
    ''' Writes FinishOrderValue under the same names that FinishOrderGet reads.
    ''' </summary>
    Public Sub FinishOrderSave()
        Dim strSectionName As String
        Dim strKeyName As String
        Dim strKeyValue As String
        strSectionName = "Finish Order"
        strKeyName = "Finish Order Option"
        strKeyValue = Me.FinishOrderValue
        WritePrivateProfileString(strSectionName, strKeyName, strKeyValue, ConfigName)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the stored text, normally "True" or "False" as written by LongTempChartSave, or ""
    ''' when nothing is saved; callers must convert it back to a Boolean.
    ''' </summary>
    Public Function LongTempChartGet() As String
        Dim strSectionName As String
        Dim strKeyName As String
        Dim strDefaultValue As String
        Dim strKeyValue As String
        Dim lngCharCount As Long
        Dim lngMaxValueLen As Integer
        strSectionName = "Temperature Chart Print Length"
        strKeyName = "LongTempChart"
        strDefaultValue = ""
        strKeyValue = Space(255)
        lngMaxValueLen = Len(strKeyValue)
        lngCharCount = GetPrivateProfileString(strSectionName, strKeyName, strDefaultValue, strKeyValue, lngMaxValueLen, ConfigName)
        If lngCharCount > 0 Then
            LongTempChartGet = Left(strKeyValue, lngCharCount)
        Else
            LongTempChartGet = ""
        End If
        Exit Function
    End Function
    Public Sub LongTempChartSave()
        Dim strSectionName As String
        Dim strKeyName As String
        Dim strKeyValue As String
        strSectionName = "Temperature Chart Print Length"
        strKeyName = "LongTempChart"
        ' Implicit conversion from Boolean to String gives "True" or "False", which is the text
        ' LongTempChartGet later returns.
        strKeyValue = TempChartLengthValue
        WritePrivateProfileString(strSectionName, strKeyName, strKeyValue, ConfigName)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Object array with indexes 0 to 251; only the constructor fills it, and index 0 is never
    ''' assigned.
    ''' </summary>
    Private A(251)

    ''' <summary>
    ''' No return type is declared, so it returns Object: the entry at x, Nothing for an unassigned
    ''' index, and an IndexOutOfRangeException for x below 0 or above 251.
    ''' </summary>
    Public Function RegistryCode(ByVal x As Integer)
        RegistryCode = A(x)
    End Function

    ''' <summary>
    ''' Friend, so only code in the same assembly can create it. Example: a program folder D:\Tools
    ''' with the title Demo gives D:\Tools\Demo.ini.
    ''' </summary>
    Friend Sub New()
        'Sets the path and name of the config file
        ConfigName = My.Application.Info.DirectoryPath & "\" & My.Application.Info.Title + ".ini"

        ' Fixed values read back only through RegistryCode; changing one changes what RegistryCode
        ' returns for that index.
        A(1) = 102
        A(2) = 105
        A(3) = 106
        A(4) = 111
        A(5) = 112
        A(6) = 115
        A(7) = 117
        A(8) = 121
        A(9) = 123
        A(10) = 126
        A(11) = 130
        A(12) = 132
        A(13) = 135
        A(14) = 141
        A(15) = 144
        A(16) = 145
        A(17) = 147
        A(18) = 149
        A(19) = 153
        A(20) = 156
        A(21) = 158
        A(22) = 167
        A(23) = 168
        A(24) = 196
        A(25) = 197
        A(26) = 198
        A(27) = 199
        A(28) = 206
        A(29) = 207
        A(30) = 210
        A(31) = 215
        A(32) = 219
        A(33) = 222
        A(34) = 224
        A(35) = 227
        A(36) = 231
        A(37) = 232
        A(38) = 236
        A(39) = 237
        A(40) = 238
        A(41) = 243
        A(42) = 247
        A(43) = 248
        A(44) = 249
        A(45) = 259
        A(46) = 266
        A(47) = 272
        A(48) = 281
        A(49) = 282
        A(50) = 283
        A(51) = 285
        A(52) = 286
        A(53) = 291
        A(54) = 293
        A(55) = 294
        A(56) = 296
        A(57) = 302
        A(58) = 307
        A(59) = 309
        A(60) = 314
        A(61) = 323
        A(62) = 324
        A(63) = 327
        A(64) = 329
        A(65) = 331
        A(66) = 335
        A(67) = 342
        A(68) = 343
        A(69) = 346
        A(70) = 349
        A(71) = 357
        A(72) = 367
        A(73) = 370
        A(74) = 373
        A(75) = 376
        A(76) = 377
        A(77) = 383
        A(78) = 388
        A(79) = 395
        A(80) = 400
        A(81) = 405
        A(82) = 407
        A(83) = 408
        A(84) = 409
        A(85) = 410
        A(86) = 412
        A(87) = 413
        A(88) = 414
        A(89) = 415
        A(90) = 420
        A(91) = 426
        A(92) = 439
        A(93) = 443
        A(94) = 445
        A(95) = 447
        A(96) = 449
        A(97) = 450
        A(98) = 452
        A(99) = 457
        A(100) = 460
        A(101) = 461
        A(102) = 467
        A(103) = 477
        A(104) = 479
        A(105) = 485
        A(106) = 486
        A(107) = 487
        A(108) = 488
        A(109) = 490
        A(110) = 503
        A(111) = 509
        A(112) = 511
        A(113) = 515
        A(114) = 516
        A(115) = 520
        A(116) = 527
        A(117) = 528
        A(118) = 529
        A(119) = 530
        A(120) = 531
        A(121) = 551
        A(122) = 554
        A(123) = 556
        A(124) = 560
        A(125) = 561
        A(126) = 565
        A(127) = 566
        A(128) = 567
        A(129) = 570
        A(130) = 572
        A(131) = 582
        A(132) = 584
        A(133) = 589
        A(134) = 596
        A(135) = 597
        A(136) = 598
        A(137) = 599
        A(138) = 601
        A(139) = 602
        A(140) = 603
        A(141) = 604
        A(142) = 611
        A(143) = 617
        A(144) = 618
        A(145) = 619
        A(146) = 626
        A(147) = 630
        A(148) = 631
        A(149) = 632
        A(150) = 637
        A(151) = 639
        A(152) = 641
        A(153) = 642
        A(154) = 652
        A(155) = 654
        A(156) = 656
        A(157) = 658
        A(158) = 660
        A(159) = 665
        A(160) = 676
        A(161) = 680
        A(162) = 681
        A(163) = 692
        A(164) = 695
        A(165) = 700
        A(166) = 703
        A(167) = 707
        A(168) = 718
        A(169) = 720
        A(170) = 728
        A(171) = 729
        A(171) = 734
        A(173) = 735
        A(174) = 737
        A(175) = 741
        A(176) = 743
        A(177) = 744
        A(178) = 748
        A(179) = 749
        A(180) = 750
        A(181) = 757
        A(182) = 759
        A(183) = 762
        A(184) = 764
        A(185) = 766
        A(186) = 770
        A(187) = 773
        A(188) = 780
        A(189) = 783
        A(190) = 785
        A(191) = 787
        A(192) = 790
        A(193) = 795
        A(194) = 798
        A(195) = 799
        A(196) = 800
        A(197) = 803
        A(198) = 807
        A(199) = 813
        A(200) = 814
        A(201) = 816
        A(202) = 817
        A(203) = 823
        A(204) = 832
        A(205) = 835
        A(206) = 839
        A(207) = 840
        A(208) = 844
        A(209) = 846
        A(210) = 847
        A(211) = 850
        A(212) = 853
        A(213) = 856
        A(214) = 860
        A(215) = 869
        A(216) = 873
        A(217) = 874
        A(218) = 883
        A(219) = 884
        A(220) = 888
        A(221) = 893
        A(222) = 895
        A(223) = 897
        A(224) = 898
        A(225) = 907
        A(226) = 909
        A(227) = 911
        A(228) = 917
        A(229) = 920
        A(230) = 922
        A(231) = 923
        A(232) = 924
        A(233) = 930
        A(234) = 937
        A(235) = 938
        A(236) = 939
        A(237) = 940
        A(238) = 944
        A(239) = 951
        A(240) = 952
        A(241) = 956
        A(242) = 958
        A(243) = 964
        A(244) = 965
        A(245) = 970
        A(246) = 980
        A(247) = 981
        A(248) = 988
        A(249) = 990
        ' The last assignment is at 250, so RegistryCode(251) returns Nothing.
        A(250) = 999

    End Sub
End Class
