Imports ZenriTor.JALRINIX
Namespace Global.a
Partial Friend Class ag

#Region "Variables"

#End Region

    ''' <summary>
    ''' Every accessor in this file has the same shape. The two-argument If returns the slot from
    ''' gwf when it is not Nothing, and evaluates gwg only when the slot is Nothing. A slot holding
    ''' an empty string therefore counts as a hit, and gwg is not called for it.
    ''' </summary>
    Public Shared Function ikp() As String
        ' The first argument to gwg must match the gwf slot checked on the same line, here 1048.
        ' If they differ, a miss on one slot would fetch another entry's text. The second and
        ' third arguments are a start position and a length in the packed block. This entry spans
        ' 26741 through 26755, because 26741 + 15 = 26756.
        Return If(gwf(1048), gwg(1048, 26741, 15))
    End Function

    ''' <summary>
    ''' The check and the gwg call are two separate steps with no lock around them. Two threads that
    ''' miss on the same slot at the same time can both call gwg for that entry.
    ''' </summary>
    Public Shared Function ikq() As String
        ' Entries are laid end to end with no gap or overlap. Here 26756 + 4 = 26760, which is
        ' exactly the start used by the next accessor. Lengthening or shortening any entry means
        ' shifting the start of every later entry by the same amount.
        Return If(gwf(1049), gwg(1049, 26756, 4))
    End Function

    Public Shared Function ikr() As String
        ' The slot number rises by one per accessor, in the same order as the start positions.
        ' Entry 1050 follows 1049 both in the cache and in the block.
        Return If(gwf(1050), gwg(1050, 26760, 7))
    End Function

    Public Shared Function iks() As String
        ' The result is whatever gwf(1051) or gwg(1051, 26767, 29) hands back, unchanged. No
        ' trimming or checking happens here, so if both yield Nothing, the caller gets Nothing.
        ' The 29 characters end at 26795.
        Return If(gwf(1051), gwg(1051, 26767, 29))
    End Function

    ''' <summary>
    ''' ikt takes no arguments and is Shared, so callers use ag.ikt() without an instance. The slot
    ''' and the span are fixed in the body, not supplied by the caller.
    ''' </summary>
    Public Shared Function ikt() As String
        ' A 3-character read from 26796 ends at 26798. Because 26796 + 3 = 26799, iku begins
        ' there.
        Return If(gwf(1052), gwg(1052, 26796, 3))
    End Function

    Public Shared Function iku() As String
        ' iku's 26 characters run from 26799 through 26824. Together, iku and ikv cover 26799
        ' through 26842.
        Return If(gwf(1053), gwg(1053, 26799, 26))
    End Function

    Public Shared Function ikv() As String
        ' This 18-character span ends at 26842. A call that gets a non-Nothing value from
        ' gwf(1054) never reads it.
        Return If(gwf(1054), gwg(1054, 26825, 18))
    End Function

    Public Shared Function ikw() As String
        ' gwf(1055) is checked again on every call. Whether gwg runs therefore depends on what gwf
        ' yields at that moment, not on earlier calls to ikw.
        Return If(gwf(1055), gwg(1055, 26843, 7))
    End Function

    Public Shared Function ikx() As String
        ' ikx and iky have lengths 8 and 9. Since 26850 + 8 = 26858 and 26858 + 9 = 26867, ikz
        ' starts at 26867.
        Return If(gwf(1056), gwg(1056, 26850, 8))
    End Function

    Public Shared Function iky() As String
        Return If(gwf(1057), gwg(1057, 26858, 9))
    End Function

    Public Shared Function ikz() As String
        ' ikz reads 17 characters from 26867 and stops at 26883. ila then takes 20 from 26884 and
        ' stops at 26903.
        Return If(gwf(1058), gwg(1058, 26867, 17))
    End Function

    Public Shared Function ila() As String
        ' Making ila 21 characters long would overlap ilb's first character at 26904. ilb and
        ' every later start would then need to move up by one.
        Return If(gwf(1059), gwg(1059, 26884, 20))
    End Function

    Public Shared Function ilb() As String
        ' ilb's 13 characters end at 26916, just before the single character that ilc reads at
        ' 26917.
        Return If(gwf(1060), gwg(1060, 26904, 13))
    End Function

    Public Shared Function ilc() As String
        ' A length of 1 takes a single character at 26917. The next entry starts one position
        ' later, at 26918.
        Return If(gwf(1061), gwg(1061, 26917, 1))
    End Function

    Public Shared Function ild() As String
        ' ild lies between two one-character entries: 26918 + 6 = 26924, which is where ile
        ' starts.
        Return If(gwf(1062), gwg(1062, 26918, 6))
    End Function

    Public Shared Function ile() As String
        ' Another single-character entry, at 26924. The following start, 26925, confirms that
        ' nothing lies between them.
        Return If(gwf(1063), gwg(1063, 26924, 1))
    End Function

    Public Shared Function ilf() As String
        ' ilf picks up right after ile at 26925. Its 8 characters carry the position to 26933.
        Return If(gwf(1064), gwg(1064, 26925, 8))
    End Function

    Public Shared Function ilg() As String
        ' ilg and ilh both have length 3 but read different spans. ilg covers 26933 to 26935, and
        ' ilh covers 26936 to 26938.
        Return If(gwf(1065), gwg(1065, 26933, 3))
    End Function

    Public Shared Function ilh() As String
        Return If(gwf(1066), gwg(1066, 26936, 3))
    End Function

    Public Shared Function ili() As String
        ' ili's 8 characters from 26939 end at 26946. ilj's 20 characters from 26947 end at 26966.
        Return If(gwf(1067), gwg(1067, 26939, 8))
    End Function

    Public Shared Function ilj() As String
        Return If(gwf(1068), gwg(1068, 26947, 20))
    End Function

    Public Shared Function ilk() As String
        ' ilk's 6 characters end at 26972. That leaves 26973 for ill's one-character read.
        Return If(gwf(1069), gwg(1069, 26967, 6))
    End Function

    Public Shared Function ill() As String
        ' ill is the third one-character entry in this run. Its read is 26973 alone, and ilm
        ' starts at 26974.
        Return If(gwf(1070), gwg(1070, 26973, 1))
    End Function

    Public Shared Function ilm() As String
        Return If(gwf(1071), gwg(1071, 26974, 9))
    End Function

    Public Shared Function iln() As String
        ' iln covers 26983 through 26996, since 26983 + 14 = 26997, where ilo's 9-character span
        ' begins.
        Return If(gwf(1072), gwg(1072, 26983, 14))
    End Function

    Public Shared Function ilo() As String
        Return If(gwf(1073), gwg(1073, 26997, 9))
    End Function

    Public Shared Function ilp() As String
        ' ilp and ilq are adjacent entries of 22 and 23 characters: 27006 + 22 = 27028 and 27028 +
        ' 23 = 27051.
        Return If(gwf(1074), gwg(1074, 27006, 22))
    End Function

    Public Shared Function ilq() As String
        Return If(gwf(1075), gwg(1075, 27028, 23))
    End Function

    Public Shared Function ilr() As String
        ' Another one-character read, at 27051. ils starts at 27052 and ilt at 27056, each 4
        ' characters long.
        Return If(gwf(1076), gwg(1076, 27051, 1))
    End Function

    Public Shared Function ils() As String
        Return If(gwf(1077), gwg(1077, 27052, 4))
    End Function

    Public Shared Function ilt() As String
        ' ilt's 4 characters end at 27059. ilu's 9 end at 27068, and ilv's 10 bring the next start
        ' to 27079.
        Return If(gwf(1078), gwg(1078, 27056, 4))
    End Function

    Public Shared Function ilu() As String
        Return If(gwf(1079), gwg(1079, 27060, 9))
    End Function

    Public Shared Function ilv() As String
        Return If(gwf(1080), gwg(1080, 27069, 10))
    End Function

    Public Shared Function ilw() As String
        Return If(gwf(1081), gwg(1081, 27079, 6))
    End Function

    Public Shared Function ilx() As String
        ' ilx reads 10 characters from 27085, up to 27094. ily's 7 characters then reach 27101.
        Return If(gwf(1082), gwg(1082, 27085, 10))
    End Function

    Public Shared Function ily() As String
        Return If(gwf(1083), gwg(1083, 27095, 7))
    End Function

    Public Shared Function ilz() As String
        ' ilz and ima both read 15 characters: 27102 to 27116, then 27117 to 27131. imb's 26
        ' characters take the position to 27158, where imc's long entry begins.
        Return If(gwf(1084), gwg(1084, 27102, 15))
    End Function

    Public Shared Function ima() As String
        Return If(gwf(1085), gwg(1085, 27117, 15))
    End Function

    Public Shared Function imb() As String
        Return If(gwf(1086), gwg(1086, 27132, 26))
    End Function

    Public Shared Function imc() As String
        ' An 83-character entry runs from 27158 through 27240, and the next accessor starts at
        ' 27241. The same length appears at several other slots, such as 1110, 1148, 1168 and
        ' 1186. Each of those still has its own start position, so they are read from separate
        ' parts of the block.
        Return If(gwf(1087), gwg(1087, 27158, 83))
    End Function

    Public Shared Function imd() As String
        ' imd follows the 83-character entry at 27241. Its 3 characters end at 27243, and ime's 28
        ' characters run from 27244 to 27271.
        Return If(gwf(1088), gwg(1088, 27241, 3))
    End Function

    Public Shared Function ime() As String
        Return If(gwf(1089), gwg(1089, 27244, 28))
    End Function

    Public Shared Function imf() As String
        Return If(gwf(1090), gwg(1090, 27272, 3))
    End Function

    Public Shared Function img() As String
        ' img's 10 characters from 27275 end at 27284. imh then reads 7, and imi reads only 2,
        ' from 27292 to 27293.
        Return If(gwf(1091), gwg(1091, 27275, 10))
    End Function

    Public Shared Function imh() As String
        Return If(gwf(1092), gwg(1092, 27285, 7))
    End Function

    Public Shared Function imi() As String
        ' A 2-character entry: 27292 + 2 = 27294, the start of imj's 14-character read.
        Return If(gwf(1093), gwg(1093, 27292, 2))
    End Function

    Public Shared Function imj() As String
        Return If(gwf(1094), gwg(1094, 27294, 14))
    End Function

    Public Shared Function imk() As String
        Return If(gwf(1095), gwg(1095, 27308, 7))
    End Function

    Public Shared Function iml() As String
        ' iml's span is 27315 to 27324, and imm takes the next 5 characters up to 27329.
        Return If(gwf(1096), gwg(1096, 27315, 10))
    End Function

    Public Shared Function imm() As String
        Return If(gwf(1097), gwg(1097, 27325, 5))
    End Function

    Public Shared Function imn() As String
        Return If(gwf(1098), gwg(1098, 27330, 6))
    End Function

    Public Shared Function imo() As String
        ' imo reads 21 characters from 27336, and imp reads 20 from 27357. Together they cover
        ' 27336 through 27376.
        Return If(gwf(1099), gwg(1099, 27336, 21))
    End Function

    Public Shared Function imp() As String
        Return If(gwf(1100), gwg(1100, 27357, 20))
    End Function

    Public Shared Function imq() As String
        Return If(gwf(1101), gwg(1101, 27377, 14))
    End Function

    Public Shared Function imr() As String
        ' imr's 11 characters end at 27401, and ims's 18 end at 27419.
        Return If(gwf(1102), gwg(1102, 27391, 11))
    End Function

    Public Shared Function ims() As String
        Return If(gwf(1103), gwg(1103, 27402, 18))
    End Function

    Public Shared Function imt() As String
        Return If(gwf(1104), gwg(1104, 27420, 14))
    End Function

    Public Shared Function imu() As String
        ' imu reads 19 characters from 27434. 27434 + 19 = 27453, which is imv's start.
        Return If(gwf(1105), gwg(1105, 27434, 19))
    End Function

    Public Shared Function imv() As String
        Return If(gwf(1106), gwg(1106, 27453, 14))
    End Function

    Public Shared Function imw() As String
        ' imw, imx and imy read 8, 3 and 2 characters, so 27467 + 13 = 27480, where imz's
        ' 83-character entry starts.
        Return If(gwf(1107), gwg(1107, 27467, 8))
    End Function

    Public Shared Function imx() As String
        Return If(gwf(1108), gwg(1108, 27475, 3))
    End Function

    Public Shared Function imy() As String
        Return If(gwf(1109), gwg(1109, 27478, 2))
    End Function

    Public Shared Function imz() As String
        ' 27480 + 83 = 27563, the start of slot 1111. A matching length does not mean the text is
        ' shared with slot 1087.
        Return If(gwf(1110), gwg(1110, 27480, 83))
    End Function

    Public Shared Function ina() As String
        Return If(gwf(1111), gwg(1111, 27563, 3))
    End Function

    Public Shared Function inb() As String
        ' inb's 28 characters from 27566 end at 27593. inc's 9 then carry the position to 27603.
        Return If(gwf(1112), gwg(1112, 27566, 28))
    End Function

    Public Shared Function inc() As String
        Return If(gwf(1113), gwg(1113, 27594, 9))
    End Function

    Public Shared Function ind() As String
        ' ind reads 27 characters from 27603 to 27629. ine reads 15 from 27630 to 27644.
        Return If(gwf(1114), gwg(1114, 27603, 27))
    End Function

    Public Shared Function ine() As String
        Return If(gwf(1115), gwg(1115, 27630, 15))
    End Function

    Public Shared Function inf() As String
        Return If(gwf(1116), gwg(1116, 27645, 10))
    End Function

    Public Shared Function ing() As String
        ' ing is one of the longer entries, at 42 characters: 27655 + 42 = 27697, where inh
        ' begins.
        Return If(gwf(1117), gwg(1117, 27655, 42))
    End Function

    Public Shared Function inh() As String
        Return If(gwf(1118), gwg(1118, 27697, 19))
    End Function

    Public Shared Function ini() As String
        Return If(gwf(1119), gwg(1119, 27716, 12))
    End Function

    Public Shared Function inj() As String
        Return If(gwf(1120), gwg(1120, 27728, 11))
    End Function

    Public Shared Function ink() As String
        ' ink spans 79 characters: 27739 + 79 = 27818. Starts from inl onward depend on this
        ' length staying 79.
        Return If(gwf(1121), gwg(1121, 27739, 79))
    End Function

    Public Shared Function inl() As String
        Return If(gwf(1122), gwg(1122, 27818, 23))
    End Function

    Public Shared Function inm() As String
        Return If(gwf(1123), gwg(1123, 27841, 6))
    End Function

    Public Shared Function inn() As String
        ' inn's 11 characters end at 27857, just before the 98-character entry at 27858.
        Return If(gwf(1124), gwg(1124, 27847, 11))
    End Function

    Public Shared Function ino() As String
        ' One of the longer entries, 98 characters: 27858 + 98 = 27956.
        Return If(gwf(1125), gwg(1125, 27858, 98))
    End Function

    Public Shared Function inp() As String
        Return If(gwf(1126), gwg(1126, 27956, 3))
    End Function

    Public Shared Function inq() As String
        ' inq reads 43 characters from 27959, ending at 28001. inr starts at 28002.
        Return If(gwf(1127), gwg(1127, 27959, 43))
    End Function

    Public Shared Function inr() As String
        Return If(gwf(1128), gwg(1128, 28002, 8))
    End Function

    Public Shared Function ins() As String
        ' ins covers 28010 through 28030. inu's 15 characters follow from 28031.
        Return If(gwf(1129), gwg(1129, 28010, 21))
    End Function

    Public Shared Function inu() As String
        ' The slot number continues 1129, 1130 without a gap even though the accessor names skip
        ' from ins to inu. The pairing that matters is between slot number and start position, not
        ' the names.
        Return If(gwf(1130), gwg(1130, 28031, 15))
    End Function

    Public Shared Function inv() As String
        ' inv's 16 characters from 28046 end at 28061. inw's 3 bring the position to 28065.
        Return If(gwf(1131), gwg(1131, 28046, 16))
    End Function

    Public Shared Function inw() As String
        Return If(gwf(1132), gwg(1132, 28062, 3))
    End Function

    Public Shared Function inx() As String
        Return If(gwf(1133), gwg(1133, 28065, 8))
    End Function

    Public Shared Function iny() As String
        ' inx and iny both read 8 characters, at 28065 and 28073. inz's 19 then end at 28099.
        Return If(gwf(1134), gwg(1134, 28073, 8))
    End Function

    Public Shared Function inz() As String
        Return If(gwf(1135), gwg(1135, 28081, 19))
    End Function

    Public Shared Function ioa() As String
        Return If(gwf(1136), gwg(1136, 28100, 5))
    End Function

    Public Shared Function iob() As String
        ' ioa, iob and ioc read 5, 6 and 7 characters in a row: 28100 + 18 = 28118, the start of
        ' iod.
        Return If(gwf(1137), gwg(1137, 28105, 6))
    End Function

    Public Shared Function ioc() As String
        Return If(gwf(1138), gwg(1138, 28111, 7))
    End Function

    Public Shared Function iod() As String
        Return If(gwf(1139), gwg(1139, 28118, 12))
    End Function

    Public Shared Function ioe() As String
        ' ioe's 16 characters from 28130 and iof's 22 from 28146 together end at 28167.
        Return If(gwf(1140), gwg(1140, 28130, 16))
    End Function

    Public Shared Function iof() As String
        Return If(gwf(1141), gwg(1141, 28146, 22))
    End Function

    Public Shared Function iog() As String
        Return If(gwf(1142), gwg(1142, 28168, 28))
    End Function

    Public Shared Function ioh() As String
        Return If(gwf(1143), gwg(1143, 28196, 23))
    End Function

    Public Shared Function ioi() As String
        ' iog through ioj read 28, 23, 29 and 27 characters. 28168 + 107 = 28275, which is iok's
        ' start.
        Return If(gwf(1144), gwg(1144, 28219, 29))
    End Function

    Public Shared Function ioj() As String
        Return If(gwf(1145), gwg(1145, 28248, 27))
    End Function

    Public Shared Function iok() As String
        Return If(gwf(1146), gwg(1146, 28275, 9))
    End Function

    Public Shared Function iol() As String
        Return If(gwf(1147), gwg(1147, 28284, 13))
    End Function

    Public Shared Function iom() As String
        ' Slot 1148 is another 83-character entry, from 28297 to 28379. It is followed by a
        ' 3-character entry, but the next length is 29 here, not 28.
        Return If(gwf(1148), gwg(1148, 28297, 83))
    End Function

    Public Shared Function ion() As String
        Return If(gwf(1149), gwg(1149, 28380, 3))
    End Function

    Public Shared Function ioo() As String
        Return If(gwf(1150), gwg(1150, 28383, 29))
    End Function

    Public Shared Function iop() As String
        ' iop's 9 characters end at 28420. ioq's 8 end at 28428, and ior's 3 end at 28431.
        Return If(gwf(1151), gwg(1151, 28412, 9))
    End Function

    Public Shared Function ioq() As String
        Return If(gwf(1152), gwg(1152, 28421, 8))
    End Function

    Public Shared Function ior() As String
        Return If(gwf(1153), gwg(1153, 28429, 3))
    End Function

    Public Shared Function ios() As String
        ' ios reads 69 characters: 28432 + 69 = 28501. Slot 1361 has the same length at a
        ' different start.
        Return If(gwf(1154), gwg(1154, 28432, 69))
    End Function

    Public Shared Function iot() As String
        Return If(gwf(1155), gwg(1155, 28501, 5))
    End Function

    Public Shared Function iou() As String
        Return If(gwf(1156), gwg(1156, 28506, 6))
    End Function

    Public Shared Function iov() As String
        ' iot through iov read 5, 6 and 8 characters. 28501 + 19 = 28520, where iow's 19-character
        ' span starts.
        Return If(gwf(1157), gwg(1157, 28512, 8))
    End Function

    Public Shared Function iow() As String
        Return If(gwf(1158), gwg(1158, 28520, 19))
    End Function

    Public Shared Function iox() As String
        Return If(gwf(1159), gwg(1159, 28539, 7))
    End Function

    Public Shared Function ioy() As String
        ' iox, ioy and ioz read 7, 5 and 6 characters from 28539. 28539 + 18 = 28557, which is
        ' ipa's start.
        Return If(gwf(1160), gwg(1160, 28546, 5))
    End Function

    Public Shared Function ioz() As String
        Return If(gwf(1161), gwg(1161, 28551, 6))
    End Function

    Public Shared Function ipa() As String
        Return If(gwf(1162), gwg(1162, 28557, 12))
    End Function

    Public Shared Function ipb() As String
        Return If(gwf(1163), gwg(1163, 28569, 4))
    End Function

    Public Shared Function ipc() As String
        ' ipb's 4 characters and ipc's 12 run from 28569 to 28584. ipd then reads 10, up to 28594.
        Return If(gwf(1164), gwg(1164, 28573, 12))
    End Function

    Public Shared Function ipd() As String
        Return If(gwf(1165), gwg(1165, 28585, 10))
    End Function

    Public Shared Function ipe() As String
        ' ipe reads 46 characters from 28595, ending at 28640. ipf's 25 bring the position to
        ' 28666.
        Return If(gwf(1166), gwg(1166, 28595, 46))
    End Function

    Public Shared Function ipf() As String
        Return If(gwf(1167), gwg(1167, 28641, 25))
    End Function

    Public Shared Function ipg() As String
        ' Slots 1168 to 1173 read 83, 27, 5, 11, 15 and 21 characters. Slots 1186 to 1191 use the
        ' same run of lengths from 29241. Each accessor still names its own start, so the two runs
        ' read separate text.
        Return If(gwf(1168), gwg(1168, 28666, 83))
    End Function

    Public Shared Function iph() As String
        Return If(gwf(1169), gwg(1169, 28749, 27))
    End Function

    Public Shared Function ipi() As String
        Return If(gwf(1170), gwg(1170, 28776, 5))
    End Function

    Public Shared Function ipj() As String
        Return If(gwf(1171), gwg(1171, 28781, 11))
    End Function

    Public Shared Function ipk() As String
        Return If(gwf(1172), gwg(1172, 28792, 15))
    End Function

    Public Shared Function ipl() As String
        Return If(gwf(1173), gwg(1173, 28807, 21))
    End Function

    Public Shared Function ipm() As String
        ' ipm reads 84 characters from 28828, and ipo reads 84 from 28941. Each is followed by a
        ' 29-character entry: 28912 and 29025.
        Return If(gwf(1174), gwg(1174, 28828, 84))
    End Function

    Public Shared Function ipn() As String
        Return If(gwf(1175), gwg(1175, 28912, 29))
    End Function

    Public Shared Function ipo() As String
        Return If(gwf(1176), gwg(1176, 28941, 84))
    End Function

    Public Shared Function ipp() As String
        Return If(gwf(1177), gwg(1177, 29025, 29))
    End Function

    Public Shared Function ipq() As String
        ' ipq's 17 characters from 29054 end at 29070. ipr's 15 end at 29085.
        Return If(gwf(1178), gwg(1178, 29054, 17))
    End Function

    Public Shared Function ipr() As String
        Return If(gwf(1179), gwg(1179, 29071, 15))
    End Function

    Public Shared Function ips() As String
        ' ips and ipu both read 39 characters, with ipt's 26 between them: 29086 + 39 + 26 =
        ' 29151, ipu's start.
        Return If(gwf(1180), gwg(1180, 29086, 39))
    End Function

    Public Shared Function ipt() As String
        Return If(gwf(1181), gwg(1181, 29125, 26))
    End Function

    Public Shared Function ipu() As String
        Return If(gwf(1182), gwg(1182, 29151, 39))
    End Function

    Public Shared Function ipv() As String
        Return If(gwf(1183), gwg(1183, 29190, 22))
    End Function

    Public Shared Function ipw() As String
        ' ipw's 18 characters end at 29229, and ipx's 11 end at 29240. ipy's 83 begin at 29241.
        Return If(gwf(1184), gwg(1184, 29212, 18))
    End Function

    Public Shared Function ipx() As String
        Return If(gwf(1185), gwg(1185, 29230, 11))
    End Function

    Public Shared Function ipy() As String
        Return If(gwf(1186), gwg(1186, 29241, 83))
    End Function

    Public Shared Function ipz() As String
        ' ipz's 27 characters from 29324 end at 29350. iqa's 5 then start at 29351.
        Return If(gwf(1187), gwg(1187, 29324, 27))
    End Function

    Public Shared Function iqa() As String
        Return If(gwf(1188), gwg(1188, 29351, 5))
    End Function

    Public Shared Function iqb() As String
        Return If(gwf(1189), gwg(1189, 29356, 11))
    End Function

    Public Shared Function iqc() As String
        Return If(gwf(1190), gwg(1190, 29367, 15))
    End Function

    Public Shared Function iqd() As String
        ' iqd reads 21 characters from 29382 to 29402. iqe's 3 take the next positions, through
        ' 29405.
        Return If(gwf(1191), gwg(1191, 29382, 21))
    End Function

    Public Shared Function iqe() As String
        Return If(gwf(1192), gwg(1192, 29403, 3))
    End Function

    Public Shared Function iqf() As String
        Return If(gwf(1193), gwg(1193, 29406, 16))
    End Function

    Public Shared Function iqg() As String
        ' iqf's 16 and iqg's 28 characters run from 29406 to 29449. iqh's 75-character entry
        ' begins at 29450.
        Return If(gwf(1194), gwg(1194, 29422, 28))
    End Function

    Public Shared Function iqh() As String
        ' 29450 + 75 = 29525. Changing this length shifts iqi and every start after it.
        Return If(gwf(1195), gwg(1195, 29450, 75))
    End Function

    Public Shared Function iqi() As String
        Return If(gwf(1196), gwg(1196, 29525, 9))
    End Function

    Public Shared Function iqj() As String
        ' iqj is a 2-character entry at 29534 and 29535. iqk then reads 16 from 29536.
        Return If(gwf(1197), gwg(1197, 29534, 2))
    End Function

    Public Shared Function iqk() As String
        Return If(gwf(1198), gwg(1198, 29536, 16))
    End Function

    Public Shared Function iql() As String
        Return If(gwf(1199), gwg(1199, 29552, 8))
    End Function

    Public Shared Function iqm() As String
        ' iqm's 6 characters from 29560 end at 29565. iqn's 13 then end at 29578.
        Return If(gwf(1200), gwg(1200, 29560, 6))
    End Function

    Public Shared Function iqn() As String
        Return If(gwf(1201), gwg(1201, 29566, 13))
    End Function

    Public Shared Function iqo() As String
        Return If(gwf(1202), gwg(1202, 29579, 15))
    End Function

    Public Shared Function iqp() As String
        ' iqo, iqp and iqq read 15, 12 and 10 characters. 29579 + 37 = 29616, where iqr's
        ' 4-character entry starts.
        Return If(gwf(1203), gwg(1203, 29594, 12))
    End Function

    Public Shared Function iqq() As String
        Return If(gwf(1204), gwg(1204, 29606, 10))
    End Function

    Public Shared Function iqr() As String
        Return If(gwf(1205), gwg(1205, 29616, 4))
    End Function

    Public Shared Function iqs() As String
        Return If(gwf(1206), gwg(1206, 29620, 11))
    End Function

    Public Shared Function iqt() As String
        ' iqs, iqt and iqu read 11, 9 and 11 characters. 29620 + 31 = 29651, the start of iqv.
        Return If(gwf(1207), gwg(1207, 29631, 9))
    End Function

    Public Shared Function iqu() As String
        Return If(gwf(1208), gwg(1208, 29640, 11))
    End Function

    Public Shared Function iqv() As String
        Return If(gwf(1209), gwg(1209, 29651, 20))
    End Function

    Public Shared Function iqw() As String
        ' iqv's 20 characters end at 29670, then iqw takes 3. iqx's 20 end at 29693.
        Return If(gwf(1210), gwg(1210, 29671, 3))
    End Function

    Public Shared Function iqx() As String
        Return If(gwf(1211), gwg(1211, 29674, 20))
    End Function

    Public Shared Function iqy() As String
        Return If(gwf(1212), gwg(1212, 29694, 18))
    End Function

    Public Shared Function iqz() As String
        ' iqy's 18 and iqz's 14 characters run from 29694 through 29725.
        Return If(gwf(1213), gwg(1213, 29712, 14))
    End Function

    Public Shared Function ira() As String
        Return If(gwf(1214), gwg(1214, 29726, 12))
    End Function

    Public Shared Function irb() As String
        ' irb reads only 2 characters, 29738 and 29739. irc starts at 29740.
        Return If(gwf(1215), gwg(1215, 29738, 2))
    End Function

    Public Shared Function irc() As String
        Return If(gwf(1216), gwg(1216, 29740, 11))
    End Function

    Public Shared Function ird() As String
        Return If(gwf(1217), gwg(1217, 29751, 8))
    End Function

    Public Shared Function ire() As String
        Return If(gwf(1218), gwg(1218, 29759, 19))
    End Function

    Public Shared Function irf() As String
        ' ire's 19 characters end at 29777. irf's 12 then reach 29789, and irg's 17 reach 29806.
        Return If(gwf(1219), gwg(1219, 29778, 12))
    End Function

    Public Shared Function irg() As String
        Return If(gwf(1220), gwg(1220, 29790, 17))
    End Function

    Public Shared Function irh() As String
        Return If(gwf(1221), gwg(1221, 29807, 23))
    End Function

    Public Shared Function iri() As String
        Return If(gwf(1222), gwg(1222, 29830, 3))
    End Function

    Public Shared Function irj() As String
        ' iri's 3 characters end at 29832. irj's 21 end at 29853, and irk's 29 end at 29882.
        Return If(gwf(1223), gwg(1223, 29833, 21))
    End Function

    Public Shared Function irk() As String
        Return If(gwf(1224), gwg(1224, 29854, 29))
    End Function

    Public Shared Function irl() As String
        Return If(gwf(1225), gwg(1225, 29883, 17))
    End Function

    Public Shared Function irm() As String
        Return If(gwf(1226), gwg(1226, 29900, 11))
    End Function

    Public Shared Function irn() As String
        ' irn reads 24 characters from 29911, ending at 29934. iro's 12 then end at 29946.
        Return If(gwf(1227), gwg(1227, 29911, 24))
    End Function

    Public Shared Function iro() As String
        Return If(gwf(1228), gwg(1228, 29935, 12))
    End Function

    Public Shared Function irp() As String
        Return If(gwf(1229), gwg(1229, 29947, 27))
    End Function

    Public Shared Function irq() As String
        Return If(gwf(1230), gwg(1230, 29974, 15))
    End Function

    Public Shared Function irr() As String
        ' irq's 15 characters end at 29988. irr's 11 end at 29999, so irs starts at 30000.
        Return If(gwf(1231), gwg(1231, 29989, 11))
    End Function

    Public Shared Function irs() As String
        ' The start position here is 30000, and 30000 + 25 = 30025 for the next entry. Nothing
        ' about round positions changes how the block is sliced.
        Return If(gwf(1232), gwg(1232, 30000, 25))
    End Function

    Public Shared Function irt() As String
        Return If(gwf(1233), gwg(1233, 30025, 13))
    End Function

    Public Shared Function iru() As String
        ' irt's 13 and iru's 11 characters run from 30025 to 30048. irv's 10 begin at 30049.
        Return If(gwf(1234), gwg(1234, 30038, 11))
    End Function

    Public Shared Function irv() As String
        Return If(gwf(1235), gwg(1235, 30049, 10))
    End Function

    Public Shared Function irw() As String
        Return If(gwf(1236), gwg(1236, 30059, 6))
    End Function

    Public Shared Function irx() As String
        Return If(gwf(1237), gwg(1237, 30065, 12))
    End Function

    Public Shared Function iry() As String
        ' irx, iry and irz read 12, 13 and 16 characters. 30065 + 41 = 30106, isa's start.
        Return If(gwf(1238), gwg(1238, 30077, 13))
    End Function

    Public Shared Function irz() As String
        Return If(gwf(1239), gwg(1239, 30090, 16))
    End Function

    Public Shared Function isa() As String
        Return If(gwf(1240), gwg(1240, 30106, 10))
    End Function

    Public Shared Function isb() As String
        Return If(gwf(1241), gwg(1241, 30116, 13))
    End Function

    Public Shared Function isc() As String
        ' isb's 13 characters end at 30128. isc's 5 end at 30133, and isd's 8 end at 30141.
        Return If(gwf(1242), gwg(1242, 30129, 5))
    End Function

    Public Shared Function isd() As String
        Return If(gwf(1243), gwg(1243, 30134, 8))
    End Function

    Public Shared Function ise() As String
        Return If(gwf(1244), gwg(1244, 30142, 10))
    End Function

    Public Shared Function isf() As String
        Return If(gwf(1245), gwg(1245, 30152, 19))
    End Function

    Public Shared Function isg() As String
        ' isg reads 78 characters from 30171, ending at 30248. ish's 22 then begin at 30249.
        Return If(gwf(1246), gwg(1246, 30171, 78))
    End Function

    Public Shared Function ish() As String
        Return If(gwf(1247), gwg(1247, 30249, 22))
    End Function

    Public Shared Function isi() As String
        ' isi's 5 characters, 30271 to 30275, sit just before the 90-character entry at 30276.
        Return If(gwf(1248), gwg(1248, 30271, 5))
    End Function

    Public Shared Function isj() As String
        ' A 90-character entry: 30276 + 90 = 30366, the start of slot 1250.
        Return If(gwf(1249), gwg(1249, 30276, 90))
    End Function

    Public Shared Function isk() As String
        Return If(gwf(1250), gwg(1250, 30366, 17))
    End Function

    Public Shared Function isl() As String
        ' Two adjacent entries have the same length, 17. They still start at different positions,
        ' 30383 and 30400, because each one begins where the previous one ends.
        Return If(gwf(1251), gwg(1251, 30383, 17))
    End Function

    Public Shared Function ism() As String
        Return If(gwf(1252), gwg(1252, 30400, 7))
    End Function

    Public Shared Function isn() As String
        ' isn reads 3 characters and iso reads 1. 30407 + 4 = 30411, where isp's 17 begin.
        Return If(gwf(1253), gwg(1253, 30407, 3))
    End Function

    Public Shared Function iso() As String
        Return If(gwf(1254), gwg(1254, 30410, 1))
    End Function

    Public Shared Function isp() As String
        Return If(gwf(1255), gwg(1255, 30411, 17))
    End Function

    Public Shared Function isq() As String
        Return If(gwf(1256), gwg(1256, 30428, 22))
    End Function

    Public Shared Function isr() As String
        ' isq's 22 characters end at 30449. isr's 20 end at 30469, and iss's 12 end at 30481.
        Return If(gwf(1257), gwg(1257, 30450, 20))
    End Function

    Public Shared Function iss() As String
        Return If(gwf(1258), gwg(1258, 30470, 12))
    End Function

    Public Shared Function ist() As String
        ' ist reads 62 characters: 30482 + 62 = 30544, the start of isu.
        Return If(gwf(1259), gwg(1259, 30482, 62))
    End Function

    Public Shared Function isu() As String
        Return If(gwf(1260), gwg(1260, 30544, 26))
    End Function

    Public Shared Function isv() As String
        Return If(gwf(1261), gwg(1261, 30570, 16))
    End Function

    Public Shared Function isw() As String
        Return If(gwf(1262), gwg(1262, 30586, 8))
    End Function

    Public Shared Function isx() As String
        ' isx's 42 characters from 30594 end at 30635. isy's 6 then end at 30641.
        Return If(gwf(1263), gwg(1263, 30594, 42))
    End Function

    Public Shared Function isy() As String
        Return If(gwf(1264), gwg(1264, 30636, 6))
    End Function

    Public Shared Function isz() As String
        ' isz reads 50 characters from 30642 to 30691. ita's 8 begin at 30692.
        Return If(gwf(1265), gwg(1265, 30642, 50))
    End Function

    Public Shared Function ita() As String
        Return If(gwf(1266), gwg(1266, 30692, 8))
    End Function

    Public Shared Function itb() As String
        Return If(gwf(1267), gwg(1267, 30700, 15))
    End Function

    Public Shared Function itc() As String
        ' itc and ite both read 34 characters, with itd's 98 between them. 30715 + 34 + 98 + 34 =
        ' 30881, the start of itf.
        Return If(gwf(1268), gwg(1268, 30715, 34))
    End Function

    Public Shared Function itd() As String
        Return If(gwf(1269), gwg(1269, 30749, 98))
    End Function

    Public Shared Function ite() As String
        Return If(gwf(1270), gwg(1270, 30847, 34))
    End Function

    Public Shared Function itf() As String
        Return If(gwf(1271), gwg(1271, 30881, 20))
    End Function

    Public Shared Function itg() As String
        Return If(gwf(1272), gwg(1272, 30901, 9))
    End Function

    Public Shared Function ith() As String
        ' itg, ith and iti read 9, 6 and 9 characters. 30901 + 24 = 30925, where itj begins.
        Return If(gwf(1273), gwg(1273, 30910, 6))
    End Function

    Public Shared Function iti() As String
        Return If(gwf(1274), gwg(1274, 30916, 9))
    End Function

    Public Shared Function itj() As String
        Return If(gwf(1275), gwg(1275, 30925, 14))
    End Function

    Public Shared Function itk() As String
        Return If(gwf(1276), gwg(1276, 30939, 9))
    End Function

    Public Shared Function itl() As String
        Return If(gwf(1277), gwg(1277, 30948, 10))
    End Function

    Public Shared Function itm() As String
        ' itm's 15 characters end at 30972. itn's 16 end at 30988.
        Return If(gwf(1278), gwg(1278, 30958, 15))
    End Function

    Public Shared Function itn() As String
        Return If(gwf(1279), gwg(1279, 30973, 16))
    End Function

    Public Shared Function ito() As String
        Return If(gwf(1280), gwg(1280, 30989, 26))
    End Function

    Public Shared Function itp() As String
        ' ito and itp both read 26 characters: 30989 to 31014, then 31015 to 31040.
        Return If(gwf(1281), gwg(1281, 31015, 26))
    End Function

    Public Shared Function itq() As String
        Return If(gwf(1282), gwg(1282, 31041, 16))
    End Function

    Public Shared Function itr() As String
        Return If(gwf(1283), gwg(1283, 31057, 22))
    End Function

    Public Shared Function its() As String
        Return If(gwf(1284), gwg(1284, 31079, 8))
    End Function

    Public Shared Function itt() As String
        ' its's 8 and itt's 3 characters cover 31079 to 31089. itu's 15 then start at 31090.
        Return If(gwf(1285), gwg(1285, 31087, 3))
    End Function

    Public Shared Function itu() As String
        Return If(gwf(1286), gwg(1286, 31090, 15))
    End Function

    Public Shared Function itv() As String
        Return If(gwf(1287), gwg(1287, 31105, 16))
    End Function

    Public Shared Function itw() As String
        ' itw reads 44 characters from 31121, ending at 31164. itx's 90 then run to 31254.
        Return If(gwf(1288), gwg(1288, 31121, 44))
    End Function

    Public Shared Function itx() As String
        ' 31165 + 90 = 31255. Slot 1249 also has length 90 but starts at 30276.
        Return If(gwf(1289), gwg(1289, 31165, 90))
    End Function

    Public Shared Function ity() As String
        Return If(gwf(1290), gwg(1290, 31255, 23))
    End Function

    Public Shared Function itz() As String
        Return If(gwf(1291), gwg(1291, 31278, 20))
    End Function

    Public Shared Function iua() As String
        Return If(gwf(1292), gwg(1292, 31298, 9))
    End Function

    Public Shared Function iub() As String
        ' iub's 22 characters end at 31328. iuc's 10 end at 31338.
        Return If(gwf(1293), gwg(1293, 31307, 22))
    End Function

    Public Shared Function iuc() As String
        Return If(gwf(1294), gwg(1294, 31329, 10))
    End Function

    Public Shared Function iud() As String
        Return If(gwf(1295), gwg(1295, 31339, 12))
    End Function

    Public Shared Function iue() As String
        Return If(gwf(1296), gwg(1296, 31351, 15))
    End Function

    Public Shared Function iuf() As String
        Return If(gwf(1297), gwg(1297, 31366, 26))
    End Function

    Public Shared Function iug() As String
        ' iug reads 88 characters: 31392 + 88 = 31480. Slot 1341 has the same length from 32217.
        Return If(gwf(1298), gwg(1298, 31392, 88))
    End Function

    Public Shared Function iuh() As String
        ' iuh's 37 characters from 31480 end at 31516. iui's 18 begin at 31517.
        Return If(gwf(1299), gwg(1299, 31480, 37))
    End Function

    Public Shared Function iui() As String
        Return If(gwf(1300), gwg(1300, 31517, 18))
    End Function

    Public Shared Function iuj() As String
        Return If(gwf(1301), gwg(1301, 31535, 21))
    End Function

    Public Shared Function iuk() As String
        Return If(gwf(1302), gwg(1302, 31556, 18))
    End Function

    Public Shared Function iul() As String
        ' iuk's 18, iul's 16 and ium's 17 characters run from 31556 through 31606.
        Return If(gwf(1303), gwg(1303, 31574, 16))
    End Function

    Public Shared Function ium() As String
        Return If(gwf(1304), gwg(1304, 31590, 17))
    End Function

    Public Shared Function iun() As String
        Return If(gwf(1305), gwg(1305, 31607, 7))
    End Function

    Public Shared Function iuo() As String
        Return If(gwf(1306), gwg(1306, 31614, 18))
    End Function

    Public Shared Function iup() As String
        ' iuo and iup both read 18 characters: 31614 + 36 = 31650, where iuq's 5 begin.
        Return If(gwf(1307), gwg(1307, 31632, 18))
    End Function

    Public Shared Function iuq() As String
        Return If(gwf(1308), gwg(1308, 31650, 5))
    End Function

    Public Shared Function iur() As String
        Return If(gwf(1309), gwg(1309, 31655, 18))
    End Function

    Public Shared Function ius() As String
        Return If(gwf(1310), gwg(1310, 31673, 17))
    End Function

    Public Shared Function iut() As String
        ' iur, ius, iut and iuu read 18, 17, 18 and 18 characters. 31655 + 71 = 31726, the start
        ' of iuv.
        Return If(gwf(1311), gwg(1311, 31690, 18))
    End Function

    Public Shared Function iuu() As String
        Return If(gwf(1312), gwg(1312, 31708, 18))
    End Function

    Public Shared Function iuv() As String
        Return If(gwf(1313), gwg(1313, 31726, 17))
    End Function

    Public Shared Function iuw() As String
        Return If(gwf(1314), gwg(1314, 31743, 6))
    End Function

    Public Shared Function iux() As String
        ' iuw and iux each read 6 characters, at 31743 and 31749. iuy's 7 end at 31761.
        Return If(gwf(1315), gwg(1315, 31749, 6))
    End Function

    Public Shared Function iuy() As String
        Return If(gwf(1316), gwg(1316, 31755, 7))
    End Function

    Public Shared Function iuz() As String
        Return If(gwf(1317), gwg(1317, 31762, 3))
    End Function

    Public Shared Function iva() As String
        ' iva reads 24 characters from 31765 to 31788. ivb's 15 then end at 31803.
        Return If(gwf(1318), gwg(1318, 31765, 24))
    End Function

    Public Shared Function ivb() As String
        Return If(gwf(1319), gwg(1319, 31789, 15))
    End Function

    Public Shared Function ivc() As String
        Return If(gwf(1320), gwg(1320, 31804, 13))
    End Function

    Public Shared Function ivd() As String
        Return If(gwf(1321), gwg(1321, 31817, 14))
    End Function

    Public Shared Function ive() As String
        Return If(gwf(1322), gwg(1322, 31831, 11))
    End Function

    Public Shared Function ivf() As String
        Return If(gwf(1323), gwg(1323, 31842, 3))
    End Function

    Public Shared Function ivg() As String
        ' ivg and ivh both read 39 characters: 31845 to 31883, then 31884 to 31922.
        Return If(gwf(1324), gwg(1324, 31845, 39))
    End Function

    Public Shared Function ivh() As String
        Return If(gwf(1325), gwg(1325, 31884, 39))
    End Function

    Public Shared Function ivi() As String
        Return If(gwf(1326), gwg(1326, 31923, 9))
    End Function

    Public Shared Function ivj() As String
        ' ivi and ivj read 9 characters each. ivk, ivl and ivm then read 13 each: 31941 + 39 =
        ' 31980.
        Return If(gwf(1327), gwg(1327, 31932, 9))
    End Function

    Public Shared Function ivk() As String
        Return If(gwf(1328), gwg(1328, 31941, 13))
    End Function

    Public Shared Function ivl() As String
        Return If(gwf(1329), gwg(1329, 31954, 13))
    End Function

    Public Shared Function ivm() As String
        Return If(gwf(1330), gwg(1330, 31967, 13))
    End Function

    Public Shared Function ivn() As String
        Return If(gwf(1331), gwg(1331, 31980, 12))
    End Function

    Public Shared Function ivo() As String
        ' ivo reads 96 characters: 31992 + 96 = 32088. ivp's 36 begin there.
        Return If(gwf(1332), gwg(1332, 31992, 96))
    End Function

    Public Shared Function ivp() As String
        Return If(gwf(1333), gwg(1333, 32088, 36))
    End Function

    Public Shared Function ivq() As String
        Return If(gwf(1334), gwg(1334, 32124, 3))
    End Function

    Public Shared Function ivr() As String
        Return If(gwf(1335), gwg(1335, 32127, 20))
    End Function

    Public Shared Function ivs() As String
        Return If(gwf(1336), gwg(1336, 32147, 21))
    End Function

    Public Shared Function ivt() As String
        ' ivs's 21 and ivt's 17 characters run from 32147 to 32184. ivu's 18 end at 32202.
        Return If(gwf(1337), gwg(1337, 32168, 17))
    End Function

    Public Shared Function ivu() As String
        Return If(gwf(1338), gwg(1338, 32185, 18))
    End Function

    Public Shared Function ivv() As String
        Return If(gwf(1339), gwg(1339, 32203, 10))
    End Function

    Public Shared Function ivw() As String
        Return If(gwf(1340), gwg(1340, 32213, 4))
    End Function

    Public Shared Function ivx() As String
        ' ivx reads 88 characters from 32217, ending at 32304. ivy's 30 begin at 32305.
        Return If(gwf(1341), gwg(1341, 32217, 88))
    End Function

    Public Shared Function ivy() As String
        Return If(gwf(1342), gwg(1342, 32305, 30))
    End Function

    Public Shared Function ivz() As String
        Return If(gwf(1343), gwg(1343, 32335, 11))
    End Function

    Public Shared Function iwa() As String
        ' iwa's 18 characters end at 32363. iwb's 176 then start at 32364.
        Return If(gwf(1344), gwg(1344, 32346, 18))
    End Function

    Public Shared Function iwb() As String
        ' The longest entry in this file, 176 characters: 32364 + 176 = 32540, the start of slot
        ' 1346. A length change here moves the start of every accessor after it.
        Return If(gwf(1345), gwg(1345, 32364, 176))
    End Function

    Public Shared Function iwc() As String
        Return If(gwf(1346), gwg(1346, 32540, 14))
    End Function

    Public Shared Function iwd() As String
        Return If(gwf(1347), gwg(1347, 32554, 22))
    End Function

    Public Shared Function iwe() As String
        Return If(gwf(1348), gwg(1348, 32576, 11))
    End Function

    Public Shared Function iwf() As String
        Return If(gwf(1349), gwg(1349, 32587, 3))
    End Function

    Public Shared Function iwg() As String
        ' iwf's 3 characters end at 32589. iwg's 18 end at 32607, and iwh's 10 end at 32617.
        Return If(gwf(1350), gwg(1350, 32590, 18))
    End Function

    Public Shared Function iwh() As String
        Return If(gwf(1351), gwg(1351, 32608, 10))
    End Function

    Public Shared Function iwi() As String
        Return If(gwf(1352), gwg(1352, 32618, 3))
    End Function

    Public Shared Function iwj() As String
        ' iwj reads 36 characters: 32621 + 36 = 32657, where iwk begins.
        Return If(gwf(1353), gwg(1353, 32621, 36))
    End Function

    Public Shared Function iwk() As String
        Return If(gwf(1354), gwg(1354, 32657, 14))
    End Function

    Public Shared Function iwl() As String
        Return If(gwf(1355), gwg(1355, 32671, 12))
    End Function

    Public Shared Function iwm() As String
        Return If(gwf(1356), gwg(1356, 32683, 16))
    End Function

    Public Shared Function iwn() As String
        ' 32699 + 92 = 32791, the start of slot 1358.
        Return If(gwf(1357), gwg(1357, 32699, 92))
    End Function

    Public Shared Function iwo() As String
        ' iwo's 37 characters from 32791 end at 32827. iwp's 16 then run to 32843.
        Return If(gwf(1358), gwg(1358, 32791, 37))
    End Function

    Public Shared Function iwp() As String
        Return If(gwf(1359), gwg(1359, 32828, 16))
    End Function

    Public Shared Function iwq() As String
        Return If(gwf(1360), gwg(1360, 32844, 13))
    End Function

    Public Shared Function iwr() As String
        ' iwr reads 69 characters: 32857 + 69 = 32926, which is iws's start.
        Return If(gwf(1361), gwg(1361, 32857, 69))
    End Function

    Public Shared Function iws() As String
        Return If(gwf(1362), gwg(1362, 32926, 11))
    End Function

    Public Shared Function iwt() As String
        ' 32937 + 97 = 33034, the start of slot 1364.
        Return If(gwf(1363), gwg(1363, 32937, 97))
    End Function

    Public Shared Function iwu() As String
        Return If(gwf(1364), gwg(1364, 33034, 9))
    End Function

    Public Shared Function iwv() As String
        Return If(gwf(1365), gwg(1365, 33043, 6))
    End Function

    Public Shared Function iww() As String
        ' iww's 14 characters from 33049 end at 33062. iwx's 9 then end at 33071.
        Return If(gwf(1366), gwg(1366, 33049, 14))
    End Function

    Public Shared Function iwx() As String
        Return If(gwf(1367), gwg(1367, 33063, 9))
    End Function

    Public Shared Function iwy() As String
        Return If(gwf(1368), gwg(1368, 33072, 7))
    End Function

    Public Shared Function iwz() As String
        Return If(gwf(1369), gwg(1369, 33079, 8))
    End Function

    Public Shared Function ixa() As String
        ' ixa reads 32 characters from 33087 to 33118. ixb's 10 then end at 33128.
        Return If(gwf(1370), gwg(1370, 33087, 32))
    End Function

    Public Shared Function ixb() As String
        Return If(gwf(1371), gwg(1371, 33119, 10))
    End Function

    Public Shared Function ixc() As String
        Return If(gwf(1372), gwg(1372, 33129, 17))
    End Function

    Public Shared Function ixd() As String
        ' ixc and ixd both read 17 characters: 33129 to 33145, then 33146 to 33162.
        Return If(gwf(1373), gwg(1373, 33146, 17))
    End Function

    Public Shared Function ixe() As String
        Return If(gwf(1374), gwg(1374, 33163, 14))
    End Function

    Public Shared Function ixf() As String
        Return If(gwf(1375), gwg(1375, 33177, 30))
    End Function

    Public Shared Function ixg() As String
        Return If(gwf(1376), gwg(1376, 33207, 17))
    End Function

    Public Shared Function ixh() As String
        ' ixh reads 74 characters: 33224 + 74 = 33298, the start of ixi.
        Return If(gwf(1377), gwg(1377, 33224, 74))
    End Function

    Public Shared Function ixi() As String
        Return If(gwf(1378), gwg(1378, 33298, 12))
    End Function

    Public Shared Function ixj() As String
        ' ixj's 16 characters from 33310 end at 33325. ixk then reads from 33326.
        Return If(gwf(1379), gwg(1379, 33310, 16))
    End Function

    Public Shared Function ixk() As String
        ' ixk's 11 characters run from 33326 to 33336. This leaves 33337 as the start of ixl's
        ' final 12.
        Return If(gwf(1380), gwg(1380, 33326, 11))
    End Function

    ''' <summary>
    ''' Across this file, slots 1048 to 1381 make 334 entries covering 33349 - 26741 = 6608
    ''' characters of the block. That figure is the sum of all lengths from 15 at the top to 12
    ''' here.
    ''' </summary>
    Public Shared Function ixl() As String
        ' The last entry in this file reads 12 characters from 33337, ending at 33348. Position
        ' 33349 is the first one past this run. It must match the start of slot 1382 if that slot
        ' is served from the same block.
        Return If(gwf(1381), gwg(1381, 33337, 12))
    End Function

End Class
End Namespace
