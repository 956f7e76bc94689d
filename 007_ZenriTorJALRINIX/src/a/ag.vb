Imports ZenriTor.JALRINIX
Namespace Global.a
Partial Friend Class ag
    ''' <summary>
    ''' Shared cache behind every accessor in this class, indexed by string number. It is declared
    ''' without a size, so it is Nothing until assigned elsewhere. An accessor that runs before then
    ''' throws NullReferenceException. This part reads slots 349 through 698, so an array shorter
    ''' than 699 elements makes the later accessors throw IndexOutOfRangeException.
    ''' </summary>
    Friend Shared gwf() As String
    ''' <summary>
    ''' Every accessor below has the same shape. A two-operand If returns the cached slot when it is
    ''' not Nothing and evaluates gwg only when it is. The first gwg argument always repeats the
    ''' slot number being read, and each slot from 349 to 698 is used by exactly one accessor. Keep
    ''' both numbers equal when adding or editing an entry.
    ''' </summary>
    Shared Function hjs() As String
        ' The second and third arguments are a start and a length, and the entries are laid end to
        ' end. Here 6066 plus 22 gives 6088, which is exactly where hjt starts. Every following
        ' accessor keeps that chain unbroken, so a changed length shifts the start of every later
        ' entry.
        Return If(gwf(349), gwg(349, 6066, 22))
    End Function
    ''' <summary>
    ''' Nothing in this class locks around the cache read. Two threads that miss the same slot at
    ''' once can each reach gwg for it.
    ''' </summary>
    Shared Function hjt() As String
        ' Here 6088 plus 2 gives 6090, where hju starts. A two-long entry moves the chain forward
        ' by its own length, just as a long one does, so the running total stays exact.
        Return If(gwf(350), gwg(350, 6088, 2))
    End Function
    ''' <summary>
    ''' If the cached slot is Nothing and gwg returns Nothing, the caller receives Nothing. The If
    ''' operator adds no default of its own.
    ''' </summary>
    Shared Function hju() As String
        ' Here 6090 plus 7 gives 6097, where hjv starts. The first gwg argument, 351, is one more
        ' than in hjt, which keeps slot numbers rising by one from each accessor to the next.
        Return If(gwf(351), gwg(351, 6090, 7))
    End Function
    ''' <summary>
    ''' Here 6097 plus 6 gives 6103, where hjw starts. The slot is indexed before gwg is considered.
    ''' So when gwf(352) is not Nothing, the three numbers written for gwg play no part in the
    ''' result.
    ''' </summary>
    Shared Function hjv() As String
        Return If(gwf(352), gwg(352, 6097, 6))
    End Function
    ''' <summary>
    ''' Here 6103 plus 7 gives 6110, where hjx starts.
    ''' </summary>
    Shared Function hjw() As String
        Return If(gwf(353), gwg(353, 6103, 7))
    End Function
    ''' <summary>
    ''' Here 6110 plus 11 gives 6121, where hjy starts. A slot holding an empty string is returned
    ''' as it is, because the two-operand If tests only for Nothing and never looks at length.
    ''' </summary>
    Shared Function hjx() As String
        Return If(gwf(354), gwg(354, 6110, 11))
    End Function
    Shared Function hjy() As String
        Return If(gwf(355), gwg(355, 6121, 6))
    End Function
    ''' <summary>
    ''' Here 6127 plus 13 gives 6140, where hka starts. Then hka's length of 2 leads to 6142 for
    ''' hkb.
    ''' </summary>
    Shared Function hjz() As String
        Return If(gwf(356), gwg(356, 6127, 13))
    End Function
    Shared Function hka() As String
        Return If(gwf(357), gwg(357, 6140, 2))
    End Function
    ''' <summary>
    ''' Here 6142 plus 51 gives 6193, where hkc starts. At 51 this is the longest of the first ten
    ''' accessors, whose other lengths run from 2 to 22.
    ''' </summary>
    Shared Function hkb() As String
        Return If(gwf(358), gwg(358, 6142, 51))
    End Function
    Shared Function hkc() As String
        Return If(gwf(359), gwg(359, 6193, 9))
    End Function
    ''' <summary>
    ''' Here 6202 plus 14 gives 6216, where hke starts. hke and hkf are both 9 long, so their starts
    ''' differ by 9: 6216 and 6225.
    ''' </summary>
    Shared Function hkd() As String
        Return If(gwf(360), gwg(360, 6202, 14))
    End Function
    Shared Function hke() As String
        Return If(gwf(361), gwg(361, 6216, 9))
    End Function
    Shared Function hkf() As String
        Return If(gwf(362), gwg(362, 6225, 9))
    End Function
    Shared Function hkg() As String
        Return If(gwf(363), gwg(363, 6234, 2))
    End Function
    ''' <summary>
    ''' Here 6236 plus 20 gives 6256, where hki starts.
    ''' </summary>
    Shared Function hkh() As String
        Return If(gwf(364), gwg(364, 6236, 20))
    End Function
    Shared Function hki() As String
        Return If(gwf(365), gwg(365, 6256, 7))
    End Function
    Shared Function hkj() As String
        Return If(gwf(366), gwg(366, 6263, 5))
    End Function
    ''' <summary>
    ''' Here 6268 plus 37 gives 6305, where hkl starts. Then hkl's 19 brings the chain to 6324 for
    ''' hkm.
    ''' </summary>
    Shared Function hkk() As String
        Return If(gwf(367), gwg(367, 6268, 37))
    End Function
    Shared Function hkl() As String
        ' None of these accessors assigns to gwf; each only reads its slot and hands back what gwg
        ' returns. Whether a later call skips gwg depends on some other code, possibly gwg itself,
        ' filling the slot.
        Return If(gwf(368), gwg(368, 6305, 19))
    End Function
    Shared Function hkm() As String
        Return If(gwf(369), gwg(369, 6324, 4))
    End Function
    Shared Function hkn() As String
        Return If(gwf(370), gwg(370, 6328, 5))
    End Function
    Shared Function hko() As String
        Return If(gwf(371), gwg(371, 6333, 6))
    End Function
    Shared Function hkp() As String
        Return If(gwf(372), gwg(372, 6339, 7))
    End Function
    Shared Function hkq() As String
        Return If(gwf(373), gwg(373, 6346, 7))
    End Function
    Shared Function hkr() As String
        Return If(gwf(374), gwg(374, 6353, 4))
    End Function
    Shared Function hks() As String
        Return If(gwf(375), gwg(375, 6357, 5))
    End Function
    ''' <summary>
    ''' No access modifier is written on these functions, so in Visual Basic each one is Public. The
    ''' class is Friend, though, so they can be reached only from inside the same assembly.
    ''' </summary>
    Shared Function hkt() As String
        Return If(gwf(376), gwg(376, 6362, 9))
    End Function
    Shared Function hku() As String
        Return If(gwf(377), gwg(377, 6371, 8))
    End Function
    Shared Function hkv() As String
        Return If(gwf(378), gwg(378, 6379, 10))
    End Function
    Shared Function hkw() As String
        Return If(gwf(379), gwg(379, 6389, 7))
    End Function
    Shared Function hkx() As String
        Return If(gwf(380), gwg(380, 6396, 2))
    End Function
    Shared Function hky() As String
        Return If(gwf(381), gwg(381, 6398, 4))
    End Function
    ''' <summary>
    ''' Here 6402 plus 16 gives 6418, where hla starts.
    ''' </summary>
    Shared Function hkz() As String
        Return If(gwf(382), gwg(382, 6402, 16))
    End Function
    Shared Function hla() As String
        Return If(gwf(383), gwg(383, 6418, 11))
    End Function
    Shared Function hlb() As String
        Return If(gwf(384), gwg(384, 6429, 8))
    End Function
    Shared Function hlc() As String
        Return If(gwf(385), gwg(385, 6437, 8))
    End Function
    Shared Function hld() As String
        Return If(gwf(386), gwg(386, 6445, 19))
    End Function
    Shared Function hle() As String
        Return If(gwf(387), gwg(387, 6464, 12))
    End Function
    Shared Function hlf() As String
        Return If(gwf(388), gwg(388, 6476, 7))
    End Function
    ''' <summary>
    ''' Here 6483 plus 31 gives 6514, where hlh starts. The gwf reference is read afresh on every
    ''' call, so assigning a new array to gwf changes what this accessor and every other one sees
    ''' from then on.
    ''' </summary>
    Shared Function hlg() As String
        Return If(gwf(389), gwg(389, 6483, 31))
    End Function
    Shared Function hlh() As String
        Return If(gwf(390), gwg(390, 6514, 4))
    End Function
    Shared Function hli() As String
        Return If(gwf(391), gwg(391, 6518, 3))
    End Function
    ''' <summary>
    ''' Lengths 29, 30 and 30 follow one another here. 6521 plus 29 gives 6550 for hlk, then 6580
    ''' for hll and 6610 for hlm.
    ''' </summary>
    Shared Function hlj() As String
        Return If(gwf(392), gwg(392, 6521, 29))
    End Function
    Shared Function hlk() As String
        Return If(gwf(393), gwg(393, 6550, 30))
    End Function
    Shared Function hll() As String
        Return If(gwf(394), gwg(394, 6580, 30))
    End Function
    Shared Function hlm() As String
        Return If(gwf(395), gwg(395, 6610, 7))
    End Function
    Shared Function hln() As String
        Return If(gwf(396), gwg(396, 6617, 7))
    End Function
    Shared Function hlo() As String
        Return If(gwf(397), gwg(397, 6624, 20))
    End Function
    ''' <summary>
    ''' Here 6644 plus 134 gives 6778, where hlq starts. This is the first entry in the class longer
    ''' than 100; every earlier length is 51 or less.
    ''' </summary>
    Shared Function hlp() As String
        Return If(gwf(398), gwg(398, 6644, 134))
    End Function
    Shared Function hlq() As String
        Return If(gwf(399), gwg(399, 6778, 17))
    End Function
    Shared Function hlr() As String
        ' This entry is long. 6795 plus 308 gives 7103, where hls starts, while the neighbouring
        ' entries are 17 and 39 long.
        Return If(gwf(400), gwg(400, 6795, 308))
    End Function
    ''' <summary>
    ''' Here 7103 plus 39 gives 7142, where hlt starts.
    ''' </summary>
    Shared Function hls() As String
        Return If(gwf(401), gwg(401, 7103, 39))
    End Function
    Shared Function hlt() As String
        Return If(gwf(402), gwg(402, 7142, 22))
    End Function
    Shared Function hlu() As String
        Return If(gwf(403), gwg(403, 7164, 8))
    End Function
    Shared Function hlv() As String
        Return If(gwf(404), gwg(404, 7172, 12))
    End Function
    Shared Function hlw() As String
        Return If(gwf(405), gwg(405, 7184, 15))
    End Function
    ''' <summary>
    ''' Here 7199 plus 36 gives 7235, where hly starts.
    ''' </summary>
    Shared Function hlx() As String
        Return If(gwf(406), gwg(406, 7199, 36))
    End Function
    ''' <summary>
    ''' Here 7235 plus 170 gives 7405, where hlz starts.
    ''' </summary>
    Shared Function hly() As String
        Return If(gwf(407), gwg(407, 7235, 170))
    End Function
    ''' <summary>
    ''' Here 7405 plus 327 gives 7732, where hma starts. The stretch from here to hme holds several
    ''' entries over 100 long in a row.
    ''' </summary>
    Shared Function hlz() As String
        Return If(gwf(408), gwg(408, 7405, 327))
    End Function
    ''' <summary>
    ''' Here 7732 plus 145 gives 7877, where hmb starts, and 7877 plus 129 then gives 8006 for hmc.
    ''' </summary>
    Shared Function hma() As String
        Return If(gwf(409), gwg(409, 7732, 145))
    End Function
    Shared Function hmb() As String
        Return If(gwf(410), gwg(410, 7877, 129))
    End Function
    Shared Function hmc() As String
        Return If(gwf(411), gwg(411, 8006, 20))
    End Function
    ''' <summary>
    ''' Here 8026 plus 74 gives 8100, where hme starts. Then hme's 174 reaches 8274 for hmf.
    ''' </summary>
    Shared Function hmd() As String
        Return If(gwf(412), gwg(412, 8026, 74))
    End Function
    Shared Function hme() As String
        Return If(gwf(413), gwg(413, 8100, 174))
    End Function
    ''' <summary>
    ''' From hmf the lengths run 15, 36, 39, 15 and 36, giving starts 8274, 8289, 8325, 8364 and
    ''' 8379, and then 8415 for hmk. The same five lengths appear again from hqv to hqz.
    ''' </summary>
    Shared Function hmf() As String
        Return If(gwf(414), gwg(414, 8274, 15))
    End Function
    Shared Function hmg() As String
        Return If(gwf(415), gwg(415, 8289, 36))
    End Function
    Shared Function hmh() As String
        Return If(gwf(416), gwg(416, 8325, 39))
    End Function
    Shared Function hmi() As String
        Return If(gwf(417), gwg(417, 8364, 15))
    End Function
    Shared Function hmj() As String
        Return If(gwf(418), gwg(418, 8379, 36))
    End Function
    ''' <summary>
    ''' Here 8415 plus 177 gives 8592, where hml starts.
    ''' </summary>
    Shared Function hmk() As String
        Return If(gwf(419), gwg(419, 8415, 177))
    End Function
    Shared Function hml() As String
        Return If(gwf(420), gwg(420, 8592, 10))
    End Function
    Shared Function hmm() As String
        Return If(gwf(421), gwg(421, 8602, 15))
    End Function
    Shared Function hmn() As String
        Return If(gwf(422), gwg(422, 8617, 15))
    End Function
    Shared Function hmo() As String
        Return If(gwf(423), gwg(423, 8632, 16))
    End Function
    ''' <summary>
    ''' A length of 1 still takes its own place in the chain: 8648 plus 1 gives 8649, where hmq
    ''' starts. The same holds for hup, hwf and hxb.
    ''' </summary>
    Shared Function hmp() As String
        Return If(gwf(424), gwg(424, 8648, 1))
    End Function
    Shared Function hmq() As String
        Return If(gwf(425), gwg(425, 8649, 8))
    End Function
    ''' <summary>
    ''' Here 8657 plus 115 gives 8772, where hms starts. Then hms's 141 gives 8913 for hmt.
    ''' </summary>
    Shared Function hmr() As String
        Return If(gwf(426), gwg(426, 8657, 115))
    End Function
    Shared Function hms() As String
        Return If(gwf(427), gwg(427, 8772, 141))
    End Function
    ''' <summary>
    ''' Here 8913 plus 329 gives 9242, where hmu starts.
    ''' </summary>
    Shared Function hmt() As String
        Return If(gwf(428), gwg(428, 8913, 329))
    End Function
    ''' <summary>
    ''' Here 9242 plus 200 gives 9442, where hmv starts.
    ''' </summary>
    Shared Function hmu() As String
        Return If(gwf(429), gwg(429, 9242, 200))
    End Function
    Shared Function hmv() As String
        ' This is the longest entry here. 9442 plus 458 reaches 9900, where hmw starts. Lengths
        ' range from 1 to 458, so a start can never be computed from the slot number and must be
        ' carried as a literal.
        Return If(gwf(430), gwg(430, 9442, 458))
    End Function
    Shared Function hmw() As String
        Return If(gwf(431), gwg(431, 9900, 31))
    End Function
    ''' <summary>
    ''' Here 9931 plus 91 gives 10022, where hmy starts.
    ''' </summary>
    Shared Function hmx() As String
        Return If(gwf(432), gwg(432, 9931, 91))
    End Function
    ''' <summary>
    ''' hmy and hmz are both 59 long. 10022 plus 59 gives 10081, and 10081 plus 59 gives 10140 for
    ''' hna.
    ''' </summary>
    Shared Function hmy() As String
        Return If(gwf(433), gwg(433, 10022, 59))
    End Function
    Shared Function hmz() As String
        Return If(gwf(434), gwg(434, 10081, 59))
    End Function
    Shared Function hna() As String
        Return If(gwf(435), gwg(435, 10140, 10))
    End Function
    Shared Function hnb() As String
        Return If(gwf(436), gwg(436, 10150, 9))
    End Function
    Shared Function hnc() As String
        Return If(gwf(437), gwg(437, 10159, 15))
    End Function
    Shared Function hnd() As String
        Return If(gwf(438), gwg(438, 10174, 14))
    End Function
    Shared Function hne() As String
        Return If(gwf(439), gwg(439, 10188, 23))
    End Function
    Shared Function hnf() As String
        Return If(gwf(440), gwg(440, 10211, 57))
    End Function
    Shared Function hng() As String
        Return If(gwf(441), gwg(441, 10268, 23))
    End Function
    Shared Function hnh() As String
        Return If(gwf(442), gwg(442, 10291, 62))
    End Function
    Shared Function hni() As String
        Return If(gwf(443), gwg(443, 10353, 15))
    End Function
    Shared Function hnj() As String
        Return If(gwf(444), gwg(444, 10368, 39))
    End Function
    Shared Function hnk() As String
        Return If(gwf(445), gwg(445, 10407, 59))
    End Function
    Shared Function hnl() As String
        Return If(gwf(446), gwg(446, 10466, 39))
    End Function
    Shared Function hnm() As String
        Return If(gwf(447), gwg(447, 10505, 40))
    End Function
    Shared Function hnn() As String
        Return If(gwf(448), gwg(448, 10545, 26))
    End Function
    Shared Function hno() As String
        Return If(gwf(449), gwg(449, 10571, 38))
    End Function
    Shared Function hnp() As String
        Return If(gwf(450), gwg(450, 10609, 17))
    End Function
    ''' <summary>
    ''' Here 10626 plus 138 gives 10764, where hnr starts.
    ''' </summary>
    Shared Function hnq() As String
        Return If(gwf(451), gwg(451, 10626, 138))
    End Function
    ''' <summary>
    ''' Here 10764 plus 291 gives 11055, where hns starts.
    ''' </summary>
    Shared Function hnr() As String
        Return If(gwf(452), gwg(452, 10764, 291))
    End Function
    Shared Function hns() As String
        Return If(gwf(453), gwg(453, 11055, 22))
    End Function
    Shared Function hnt() As String
        Return If(gwf(454), gwg(454, 11077, 35))
    End Function
    Shared Function hnu() As String
        Return If(gwf(455), gwg(455, 11112, 38))
    End Function
    ''' <summary>
    ''' Here 11150 plus 242 gives 11392, where hnw starts.
    ''' </summary>
    Shared Function hnv() As String
        Return If(gwf(456), gwg(456, 11150, 242))
    End Function
    Shared Function hnw() As String
        Return If(gwf(457), gwg(457, 11392, 9))
    End Function
    Shared Function hnx() As String
        Return If(gwf(458), gwg(458, 11401, 15))
    End Function
    ''' <summary>
    ''' Here 11416 plus 209 gives 11625, where hnz starts.
    ''' </summary>
    Shared Function hny() As String
        Return If(gwf(459), gwg(459, 11416, 209))
    End Function
    Shared Function hnz() As String
        Return If(gwf(460), gwg(460, 11625, 43))
    End Function
    Shared Function hoa() As String
        Return If(gwf(461), gwg(461, 11668, 71))
    End Function
    Shared Function hob() As String
        Return If(gwf(462), gwg(462, 11739, 39))
    End Function
    ''' <summary>
    ''' Three long entries come together here. 11778 plus 106 gives 11884 for hod, plus 243 gives
    ''' 12127 for hoe, and plus 127 gives 12254 for hof.
    ''' </summary>
    Shared Function hoc() As String
        Return If(gwf(463), gwg(463, 11778, 106))
    End Function
    Shared Function hod() As String
        Return If(gwf(464), gwg(464, 11884, 243))
    End Function
    Shared Function hoe() As String
        Return If(gwf(465), gwg(465, 12127, 127))
    End Function
    ''' <summary>
    ''' From hof the lengths run 10, 15, 15 and 8, giving starts 12254, 12264, 12279 and 12294. The
    ''' same four lengths appear at hph and at hrb, and 10, 15, 15 repeats right after those at hpl
    ''' and hrf.
    ''' </summary>
    Shared Function hof() As String
        Return If(gwf(466), gwg(466, 12254, 10))
    End Function
    Shared Function hog() As String
        Return If(gwf(467), gwg(467, 12264, 15))
    End Function
    Shared Function hoh() As String
        Return If(gwf(468), gwg(468, 12279, 15))
    End Function
    Shared Function hoi() As String
        Return If(gwf(469), gwg(469, 12294, 8))
    End Function
    ''' <summary>
    ''' hoj and hok are 112 and 110 long. 12302 plus 112 gives 12414, and 12414 plus 110 gives 12524
    ''' for hol.
    ''' </summary>
    Shared Function hoj() As String
        Return If(gwf(470), gwg(470, 12302, 112))
    End Function
    Shared Function hok() As String
        Return If(gwf(471), gwg(471, 12414, 110))
    End Function
    ''' <summary>
    ''' Here 12524 plus 260 gives 12784, where hom starts.
    ''' </summary>
    Shared Function hol() As String
        Return If(gwf(472), gwg(472, 12524, 260))
    End Function
    Shared Function hom() As String
        Return If(gwf(473), gwg(473, 12784, 57))
    End Function
    ''' <summary>
    ''' Here 12841 plus 114 gives 12955, where hoo starts.
    ''' </summary>
    Shared Function hon() As String
        Return If(gwf(474), gwg(474, 12841, 114))
    End Function
    Shared Function hoo() As String
        Return If(gwf(475), gwg(475, 12955, 35))
    End Function
    ''' <summary>
    ''' Here 12990 plus 86 gives 13076, where hoq starts.
    ''' </summary>
    Shared Function hop() As String
        Return If(gwf(476), gwg(476, 12990, 86))
    End Function
    Shared Function hoq() As String
        Return If(gwf(477), gwg(477, 13076, 10))
    End Function
    Shared Function hor() As String
        Return If(gwf(478), gwg(478, 13086, 39))
    End Function
    ''' <summary>
    ''' Here 13125 plus 107 gives 13232, where hot starts.
    ''' </summary>
    Shared Function hos() As String
        Return If(gwf(479), gwg(479, 13125, 107))
    End Function
    Shared Function hot() As String
        Return If(gwf(480), gwg(480, 13232, 26))
    End Function
    Shared Function hou() As String
        Return If(gwf(481), gwg(481, 13258, 60))
    End Function
    Shared Function hov() As String
        Return If(gwf(482), gwg(482, 13318, 35))
    End Function
    ''' <summary>
    ''' Here 13353 plus 74 gives 13427, where hox starts.
    ''' </summary>
    Shared Function how() As String
        Return If(gwf(483), gwg(483, 13353, 74))
    End Function
    Shared Function hox() As String
        Return If(gwf(484), gwg(484, 13427, 9))
    End Function
    Shared Function hoy() As String
        Return If(gwf(485), gwg(485, 13436, 8))
    End Function
    Shared Function hoz() As String
        Return If(gwf(486), gwg(486, 13444, 15))
    End Function
    Shared Function hpa() As String
        Return If(gwf(487), gwg(487, 13459, 26))
    End Function
    Shared Function hpb() As String
        Return If(gwf(488), gwg(488, 13485, 17))
    End Function
    ''' <summary>
    ''' Here 13502 plus 193 gives 13695, where hpd starts.
    ''' </summary>
    Shared Function hpc() As String
        Return If(gwf(489), gwg(489, 13502, 193))
    End Function
    ''' <summary>
    ''' Here 13695 plus 422 gives 14117, where hpe starts. Long and short entries interleave without
    ''' any padding between them.
    ''' </summary>
    Shared Function hpd() As String
        Return If(gwf(490), gwg(490, 13695, 422))
    End Function
    ''' <summary>
    ''' Here 14117 plus 69 gives 14186, where hpf starts.
    ''' </summary>
    Shared Function hpe() As String
        Return If(gwf(491), gwg(491, 14117, 69))
    End Function
    Shared Function hpf() As String
        Return If(gwf(492), gwg(492, 14186, 10))
    End Function
    ''' <summary>
    ''' Here 14196 plus 155 gives 14351, where hph starts. That long entry sits between two entries
    ''' that are each 10 long.
    ''' </summary>
    Shared Function hpg() As String
        Return If(gwf(493), gwg(493, 14196, 155))
    End Function
    Shared Function hph() As String
        Return If(gwf(494), gwg(494, 14351, 10))
    End Function
    Shared Function hpi() As String
        Return If(gwf(495), gwg(495, 14361, 15))
    End Function
    Shared Function hpj() As String
        Return If(gwf(496), gwg(496, 14376, 15))
    End Function
    Shared Function hpk() As String
        Return If(gwf(497), gwg(497, 14391, 8))
    End Function
    Shared Function hpl() As String
        Return If(gwf(498), gwg(498, 14399, 10))
    End Function
    Shared Function hpm() As String
        Return If(gwf(499), gwg(499, 14409, 15))
    End Function
    Shared Function hpn() As String
        Return If(gwf(500), gwg(500, 14424, 15))
    End Function
    Shared Function hpo() As String
        Return If(gwf(501), gwg(501, 14439, 19))
    End Function
    Shared Function hpp() As String
        Return If(gwf(502), gwg(502, 14458, 19))
    End Function
    ''' <summary>
    ''' Here 14477 plus 307 gives 14784, where hpr starts.
    ''' </summary>
    Shared Function hpq() As String
        Return If(gwf(503), gwg(503, 14477, 307))
    End Function
    Shared Function hpr() As String
        Return If(gwf(504), gwg(504, 14784, 59))
    End Function
    ''' <summary>
    ''' Here 14843 plus 119 gives 14962, where hpt starts.
    ''' </summary>
    Shared Function hps() As String
        Return If(gwf(505), gwg(505, 14843, 119))
    End Function
    Shared Function hpt() As String
        Return If(gwf(506), gwg(506, 14962, 39))
    End Function
    ''' <summary>
    ''' Here 15001 plus 59 gives 15060, which is where the run of alternating 17 and 38 lengths
    ''' begins at hpv.
    ''' </summary>
    Shared Function hpu() As String
        Return If(gwf(507), gwg(507, 15001, 59))
    End Function
    ''' <summary>
    ''' From here through hqq the lengths alternate 17 and 38, so each pair advances the start by
    ''' 55: 15060, 15115, 15170 and on to 15610 for hqp. Because these starts are literal numbers,
    ''' dropping or inserting one entry in this run leaves every later start pointing at the wrong
    ''' place.
    ''' </summary>
    Shared Function hpv() As String
        Return If(gwf(508), gwg(508, 15060, 17))
    End Function
    ''' <summary>
    ''' Here 15060 plus 17 gives 15077, and 15077 plus 38 gives 15115 for hpx. Together that is one
    ''' full step of 55 in the alternating run.
    ''' </summary>
    Shared Function hpw() As String
        Return If(gwf(509), gwg(509, 15077, 38))
    End Function
    Shared Function hpx() As String
        Return If(gwf(510), gwg(510, 15115, 17))
    End Function
    Shared Function hpy() As String
        Return If(gwf(511), gwg(511, 15132, 38))
    End Function
    Shared Function hpz() As String
        Return If(gwf(512), gwg(512, 15170, 17))
    End Function
    Shared Function hqa() As String
        Return If(gwf(513), gwg(513, 15187, 38))
    End Function
    Shared Function hqb() As String
        Return If(gwf(514), gwg(514, 15225, 17))
    End Function
    Shared Function hqc() As String
        Return If(gwf(515), gwg(515, 15242, 38))
    End Function
    Shared Function hqd() As String
        Return If(gwf(516), gwg(516, 15280, 17))
    End Function
    Shared Function hqe() As String
        Return If(gwf(517), gwg(517, 15297, 38))
    End Function
    Shared Function hqf() As String
        Return If(gwf(518), gwg(518, 15335, 17))
    End Function
    ''' <summary>
    ''' As a check inside the run, hqf starts at 15060 plus five steps of 55, which is 15335. hqg
    ''' then starts 17 later, at 15352.
    ''' </summary>
    Shared Function hqg() As String
        Return If(gwf(519), gwg(519, 15352, 38))
    End Function
    Shared Function hqh() As String
        Return If(gwf(520), gwg(520, 15390, 17))
    End Function
    Shared Function hqi() As String
        Return If(gwf(521), gwg(521, 15407, 38))
    End Function
    Shared Function hqj() As String
        Return If(gwf(522), gwg(522, 15445, 17))
    End Function
    Shared Function hqk() As String
        Return If(gwf(523), gwg(523, 15462, 38))
    End Function
    Shared Function hql() As String
        Return If(gwf(524), gwg(524, 15500, 17))
    End Function
    Shared Function hqm() As String
        Return If(gwf(525), gwg(525, 15517, 38))
    End Function
    Shared Function hqn() As String
        Return If(gwf(526), gwg(526, 15555, 17))
    End Function
    Shared Function hqo() As String
        Return If(gwf(527), gwg(527, 15572, 38))
    End Function
    Shared Function hqp() As String
        Return If(gwf(528), gwg(528, 15610, 17))
    End Function
    ''' <summary>
    ''' hqq ends the alternating run. 15627 plus 38 gives 15665, where hqr starts with a length of
    ''' 113.
    ''' </summary>
    Shared Function hqq() As String
        Return If(gwf(529), gwg(529, 15627, 38))
    End Function
    Shared Function hqr() As String
        Return If(gwf(530), gwg(530, 15665, 113))
    End Function
    ''' <summary>
    ''' Here 15778 plus 207 gives 15985 for hqt. Then hqt's 243 reaches 16228 for hqu.
    ''' </summary>
    Shared Function hqs() As String
        Return If(gwf(531), gwg(531, 15778, 207))
    End Function
    Shared Function hqt() As String
        Return If(gwf(532), gwg(532, 15985, 243))
    End Function
    ''' <summary>
    ''' Here 16228 plus 441 gives 16669, where hqv starts. Even the largest jumps in this part still
    ''' meet the next start exactly.
    ''' </summary>
    Shared Function hqu() As String
        Return If(gwf(533), gwg(533, 16228, 441))
    End Function
    ''' <summary>
    ''' hqv opens the second run of lengths 15, 36, 39, 15 and 36 first seen at hmf. The starts are
    ''' 16669, 16684, 16720, 16759 and 16774, ending at 16810, where hra starts.
    ''' </summary>
    Shared Function hqv() As String
        Return If(gwf(534), gwg(534, 16669, 15))
    End Function
    Shared Function hqw() As String
        Return If(gwf(535), gwg(535, 16684, 36))
    End Function
    Shared Function hqx() As String
        Return If(gwf(536), gwg(536, 16720, 39))
    End Function
    Shared Function hqy() As String
        Return If(gwf(537), gwg(537, 16759, 15))
    End Function
    Shared Function hqz() As String
        Return If(gwf(538), gwg(538, 16774, 36))
    End Function
    ''' <summary>
    ''' Here 16810 plus 372 gives 17182, where hrb starts.
    ''' </summary>
    Shared Function hra() As String
        Return If(gwf(539), gwg(539, 16810, 372))
    End Function
    ''' <summary>
    ''' Lengths 10, 15, 15, 8, 10, 15 and 15 from hrb lead through starts 17182, 17192, 17207,
    ''' 17222, 17230, 17240 and 17255 to 17270 for hri.
    ''' </summary>
    Shared Function hrb() As String
        Return If(gwf(540), gwg(540, 17182, 10))
    End Function
    Shared Function hrc() As String
        Return If(gwf(541), gwg(541, 17192, 15))
    End Function
    Shared Function hrd() As String
        Return If(gwf(542), gwg(542, 17207, 15))
    End Function
    Shared Function hre() As String
        Return If(gwf(543), gwg(543, 17222, 8))
    End Function
    Shared Function hrf() As String
        Return If(gwf(544), gwg(544, 17230, 10))
    End Function
    Shared Function hrg() As String
        Return If(gwf(545), gwg(545, 17240, 15))
    End Function
    Shared Function hrh() As String
        Return If(gwf(546), gwg(546, 17255, 15))
    End Function
    ''' <summary>
    ''' Here 17270 plus 113 gives 17383 for hrj, and hrj's 202 gives 17585 for hrk.
    ''' </summary>
    Shared Function hri() As String
        Return If(gwf(547), gwg(547, 17270, 113))
    End Function
    Shared Function hrj() As String
        Return If(gwf(548), gwg(548, 17383, 202))
    End Function
    ''' <summary>
    ''' Here 17585 plus 405 gives 17990, where hrl starts.
    ''' </summary>
    Shared Function hrk() As String
        Return If(gwf(549), gwg(549, 17585, 405))
    End Function
    ''' <summary>
    ''' Four long entries follow one another. 17990 plus 107 gives 18097, then 18329 after 232, then
    ''' 18480 after 151, and finally 18771 after hro's 291.
    ''' </summary>
    Shared Function hrl() As String
        Return If(gwf(550), gwg(550, 17990, 107))
    End Function
    Shared Function hrm() As String
        Return If(gwf(551), gwg(551, 18097, 232))
    End Function
    Shared Function hrn() As String
        Return If(gwf(552), gwg(552, 18329, 151))
    End Function
    Shared Function hro() As String
        Return If(gwf(553), gwg(553, 18480, 291))
    End Function
    Shared Function hrp() As String
        Return If(gwf(554), gwg(554, 18771, 17))
    End Function
    Shared Function hrq() As String
        Return If(gwf(555), gwg(555, 18788, 29))
    End Function
    ''' <summary>
    ''' Here 18817 plus 78 gives 18895, where hrs starts. From hrs through huu every length stays
    ''' between 1 and 28.
    ''' </summary>
    Shared Function hrr() As String
        Return If(gwf(556), gwg(556, 18817, 78))
    End Function
    Shared Function hrs() As String
        Return If(gwf(557), gwg(557, 18895, 23))
    End Function
    Shared Function hrt() As String
        Return If(gwf(558), gwg(558, 18918, 11))
    End Function
    Shared Function hru() As String
        Return If(gwf(559), gwg(559, 18929, 18))
    End Function
    Shared Function hrv() As String
        Return If(gwf(560), gwg(560, 18947, 19))
    End Function
    Shared Function hrw() As String
        Return If(gwf(561), gwg(561, 18966, 17))
    End Function
    Shared Function hrx() As String
        Return If(gwf(562), gwg(562, 18983, 13))
    End Function
    Shared Function hry() As String
        Return If(gwf(563), gwg(563, 18996, 7))
    End Function
    Shared Function hrz() As String
        Return If(gwf(564), gwg(564, 19003, 24))
    End Function
    ''' <summary>
    ''' Here 19027 plus 3 gives 19030, where hsb starts.
    ''' </summary>
    Shared Function hsa() As String
        Return If(gwf(565), gwg(565, 19027, 3))
    End Function
    Shared Function hsb() As String
        Return If(gwf(566), gwg(566, 19030, 14))
    End Function
    Shared Function hsc() As String
        Return If(gwf(567), gwg(567, 19044, 12))
    End Function
    Shared Function hsd() As String
        Return If(gwf(568), gwg(568, 19056, 13))
    End Function
    Shared Function hse() As String
        Return If(gwf(569), gwg(569, 19069, 6))
    End Function
    Shared Function hsf() As String
        Return If(gwf(570), gwg(570, 19075, 11))
    End Function
    Shared Function hsg() As String
        Return If(gwf(571), gwg(571, 19086, 17))
    End Function
    Shared Function hsh() As String
        Return If(gwf(572), gwg(572, 19103, 10))
    End Function
    Shared Function hsi() As String
        Return If(gwf(573), gwg(573, 19113, 18))
    End Function
    Shared Function hsj() As String
        Return If(gwf(574), gwg(574, 19131, 11))
    End Function
    ''' <summary>
    ''' Each accessor carries its own three numbers and derives nothing from its neighbours or its
    ''' position. Reordering these functions in the source therefore changes nothing; only the
    ''' literals inside each call decide what gwg receives.
    ''' </summary>
    Shared Function hsk() As String
        Return If(gwf(575), gwg(575, 19142, 8))
    End Function
    Shared Function hsl() As String
        Return If(gwf(576), gwg(576, 19150, 13))
    End Function
    Shared Function hsm() As String
        Return If(gwf(577), gwg(577, 19163, 5))
    End Function
    Shared Function hsn() As String
        Return If(gwf(578), gwg(578, 19168, 13))
    End Function
    Shared Function hso() As String
        Return If(gwf(579), gwg(579, 19181, 7))
    End Function
    ''' <summary>
    ''' Here 19188 plus 3 gives 19191, where hsq starts.
    ''' </summary>
    Shared Function hsp() As String
        Return If(gwf(580), gwg(580, 19188, 3))
    End Function
    Shared Function hsq() As String
        Return If(gwf(581), gwg(581, 19191, 13))
    End Function
    Shared Function hsr() As String
        Return If(gwf(582), gwg(582, 19204, 6))
    End Function
    Shared Function hss() As String
        Return If(gwf(583), gwg(583, 19210, 12))
    End Function
    Shared Function hst() As String
        Return If(gwf(584), gwg(584, 19222, 9))
    End Function
    Shared Function hsu() As String
        Return If(gwf(585), gwg(585, 19231, 15))
    End Function
    Shared Function hsv() As String
        Return If(gwf(586), gwg(586, 19246, 7))
    End Function
    Shared Function hsw() As String
        Return If(gwf(587), gwg(587, 19253, 13))
    End Function
    Shared Function hsx() As String
        Return If(gwf(588), gwg(588, 19266, 20))
    End Function
    Shared Function hsy() As String
        Return If(gwf(589), gwg(589, 19286, 19))
    End Function
    Shared Function hsz() As String
        Return If(gwf(590), gwg(590, 19305, 10))
    End Function
    ''' <summary>
    ''' Here 19315 plus 20 gives 19335, where htb starts.
    ''' </summary>
    Shared Function hta() As String
        Return If(gwf(591), gwg(591, 19315, 20))
    End Function
    Shared Function htb() As String
        Return If(gwf(592), gwg(592, 19335, 8))
    End Function
    Shared Function htc() As String
        Return If(gwf(593), gwg(593, 19343, 8))
    End Function
    Shared Function htd() As String
        Return If(gwf(594), gwg(594, 19351, 10))
    End Function
    Shared Function hte() As String
        Return If(gwf(595), gwg(595, 19361, 5))
    End Function
    Shared Function htf() As String
        Return If(gwf(596), gwg(596, 19366, 11))
    End Function
    Shared Function htg() As String
        Return If(gwf(597), gwg(597, 19377, 11))
    End Function
    ''' <summary>
    ''' hth, hti and htj have lengths 12, 13 and 14. The starts run 19388, 19400 and 19413, and then
    ''' 19427 for htk.
    ''' </summary>
    Shared Function hth() As String
        Return If(gwf(598), gwg(598, 19388, 12))
    End Function
    Shared Function hti() As String
        Return If(gwf(599), gwg(599, 19400, 13))
    End Function
    Shared Function htj() As String
        Return If(gwf(600), gwg(600, 19413, 14))
    End Function
    Shared Function htk() As String
        Return If(gwf(601), gwg(601, 19427, 6))
    End Function
    Shared Function htl() As String
        Return If(gwf(602), gwg(602, 19433, 11))
    End Function
    Shared Function htm() As String
        Return If(gwf(603), gwg(603, 19444, 21))
    End Function
    Shared Function htn() As String
        Return If(gwf(604), gwg(604, 19465, 10))
    End Function
    Shared Function hto() As String
        Return If(gwf(605), gwg(605, 19475, 8))
    End Function
    Shared Function htp() As String
        Return If(gwf(606), gwg(606, 19483, 19))
    End Function
    Shared Function htq() As String
        Return If(gwf(607), gwg(607, 19502, 16))
    End Function
    Shared Function htr() As String
        Return If(gwf(608), gwg(608, 19518, 8))
    End Function
    Shared Function hts() As String
        Return If(gwf(609), gwg(609, 19526, 8))
    End Function
    ''' <summary>
    ''' Here 19534 plus 28 gives 19562, where htu starts. 28 is the longest length between hrs and
    ''' huu.
    ''' </summary>
    Shared Function htt() As String
        Return If(gwf(610), gwg(610, 19534, 28))
    End Function
    Shared Function htu() As String
        Return If(gwf(611), gwg(611, 19562, 20))
    End Function
    Shared Function htv() As String
        Return If(gwf(612), gwg(612, 19582, 7))
    End Function
    Shared Function htw() As String
        Return If(gwf(613), gwg(613, 19589, 6))
    End Function
    Shared Function htx() As String
        Return If(gwf(614), gwg(614, 19595, 16))
    End Function
    ''' <summary>
    ''' Here 19611 plus 2 gives 19613, where htz starts.
    ''' </summary>
    Shared Function hty() As String
        Return If(gwf(615), gwg(615, 19611, 2))
    End Function
    Shared Function htz() As String
        Return If(gwf(616), gwg(616, 19613, 13))
    End Function
    Shared Function hua() As String
        Return If(gwf(617), gwg(617, 19626, 3))
    End Function
    Shared Function hub() As String
        Return If(gwf(618), gwg(618, 19629, 6))
    End Function
    Shared Function huc() As String
        Return If(gwf(619), gwg(619, 19635, 4))
    End Function
    Shared Function hud() As String
        Return If(gwf(620), gwg(620, 19639, 9))
    End Function
    Shared Function hue() As String
        Return If(gwf(621), gwg(621, 19648, 3))
    End Function
    Shared Function huf() As String
        Return If(gwf(622), gwg(622, 19651, 11))
    End Function
    ''' <summary>
    ''' Here 19662 plus 2 gives 19664, where huh starts.
    ''' </summary>
    Shared Function hug() As String
        Return If(gwf(623), gwg(623, 19662, 2))
    End Function
    Shared Function huh() As String
        Return If(gwf(624), gwg(624, 19664, 10))
    End Function
    Shared Function hui() As String
        Return If(gwf(625), gwg(625, 19674, 19))
    End Function
    Shared Function huj() As String
        Return If(gwf(626), gwg(626, 19693, 10))
    End Function
    Shared Function huk() As String
        Return If(gwf(627), gwg(627, 19703, 16))
    End Function
    Shared Function hul() As String
        Return If(gwf(628), gwg(628, 19719, 11))
    End Function
    Shared Function hum() As String
        Return If(gwf(629), gwg(629, 19730, 24))
    End Function
    Shared Function hun() As String
        Return If(gwf(630), gwg(630, 19754, 11))
    End Function
    Shared Function huo() As String
        Return If(gwf(631), gwg(631, 19765, 14))
    End Function
    ''' <summary>
    ''' Here 19779 plus 1 gives 19780, where huq starts.
    ''' </summary>
    Shared Function hup() As String
        Return If(gwf(632), gwg(632, 19779, 1))
    End Function
    Shared Function huq() As String
        Return If(gwf(633), gwg(633, 19780, 5))
    End Function
    Shared Function hur() As String
        Return If(gwf(634), gwg(634, 19785, 11))
    End Function
    Shared Function hus() As String
        Return If(gwf(635), gwg(635, 19796, 19))
    End Function
    Shared Function hut() As String
        Return If(gwf(636), gwg(636, 19815, 6))
    End Function
    ''' <summary>
    ''' Here 19821 plus 17 gives 19838, where huv starts.
    ''' </summary>
    Shared Function huu() As String
        Return If(gwf(637), gwg(637, 19821, 17))
    End Function
    ''' <summary>
    ''' Here 19838 plus 204 gives 20042. That is the start of three entries in a row that are each
    ''' 16 long, at 20042, 20058 and 20074.
    ''' </summary>
    Shared Function huv() As String
        Return If(gwf(638), gwg(638, 19838, 204))
    End Function
    Shared Function huw() As String
        Return If(gwf(639), gwg(639, 20042, 16))
    End Function
    Shared Function hux() As String
        Return If(gwf(640), gwg(640, 20058, 16))
    End Function
    Shared Function huy() As String
        Return If(gwf(641), gwg(641, 20074, 16))
    End Function
    ''' <summary>
    ''' After the three 16-long entries, 20074 plus 16 gives 20090, where huz starts.
    ''' </summary>
    Shared Function huz() As String
        Return If(gwf(642), gwg(642, 20090, 10))
    End Function
    Shared Function hva() As String
        Return If(gwf(643), gwg(643, 20100, 11))
    End Function
    Shared Function hvb() As String
        Return If(gwf(644), gwg(644, 20111, 16))
    End Function
    Shared Function hvc() As String
        Return If(gwf(645), gwg(645, 20127, 22))
    End Function
    ''' <summary>
    ''' Here 20149 plus 2 gives 20151, where hve starts.
    ''' </summary>
    Shared Function hvd() As String
        Return If(gwf(646), gwg(646, 20149, 2))
    End Function
    Shared Function hve() As String
        Return If(gwf(647), gwg(647, 20151, 8))
    End Function
    Shared Function hvf() As String
        Return If(gwf(648), gwg(648, 20159, 5))
    End Function
    Shared Function hvg() As String
        Return If(gwf(649), gwg(649, 20164, 17))
    End Function
    Shared Function hvh() As String
        Return If(gwf(650), gwg(650, 20181, 5))
    End Function
    Shared Function hvi() As String
        Return If(gwf(651), gwg(651, 20186, 8))
    End Function
    Shared Function hvj() As String
        Return If(gwf(652), gwg(652, 20194, 10))
    End Function
    Shared Function hvk() As String
        Return If(gwf(653), gwg(653, 20204, 7))
    End Function
    Shared Function hvl() As String
        Return If(gwf(654), gwg(654, 20211, 10))
    End Function
    Shared Function hvm() As String
        Return If(gwf(655), gwg(655, 20221, 11))
    End Function
    Shared Function hvn() As String
        Return If(gwf(656), gwg(656, 20232, 9))
    End Function
    Shared Function hvo() As String
        Return If(gwf(657), gwg(657, 20241, 11))
    End Function
    Shared Function hvp() As String
        Return If(gwf(658), gwg(658, 20252, 13))
    End Function
    Shared Function hvq() As String
        Return If(gwf(659), gwg(659, 20265, 8))
    End Function
    Shared Function hvr() As String
        Return If(gwf(660), gwg(660, 20273, 17))
    End Function
    Shared Function hvs() As String
        Return If(gwf(661), gwg(661, 20290, 10))
    End Function
    Shared Function hvt() As String
        Return If(gwf(662), gwg(662, 20300, 19))
    End Function
    Shared Function hvu() As String
        Return If(gwf(663), gwg(663, 20319, 11))
    End Function
    ''' <summary>
    ''' Here 20330 plus 32 gives 20362, where hvw starts.
    ''' </summary>
    Shared Function hvv() As String
        Return If(gwf(664), gwg(664, 20330, 32))
    End Function
    Shared Function hvw() As String
        Return If(gwf(665), gwg(665, 20362, 11))
    End Function
    Shared Function hvx() As String
        Return If(gwf(666), gwg(666, 20373, 17))
    End Function
    ''' <summary>
    ''' hvy, hvz and hwa have lengths 11, 17 and 17. The starts go 20390, 20401 and 20418, and then
    ''' 20435 for hwb.
    ''' </summary>
    Shared Function hvy() As String
        Return If(gwf(667), gwg(667, 20390, 11))
    End Function
    Shared Function hvz() As String
        Return If(gwf(668), gwg(668, 20401, 17))
    End Function
    Shared Function hwa() As String
        Return If(gwf(669), gwg(669, 20418, 17))
    End Function
    ''' <summary>
    ''' Here 20435 plus 26 gives 20461, where hwc starts.
    ''' </summary>
    Shared Function hwb() As String
        Return If(gwf(670), gwg(670, 20435, 26))
    End Function
    Shared Function hwc() As String
        Return If(gwf(671), gwg(671, 20461, 11))
    End Function
    Shared Function hwd() As String
        Return If(gwf(672), gwg(672, 20472, 7))
    End Function
    Shared Function hwe() As String
        Return If(gwf(673), gwg(673, 20479, 11))
    End Function
    ''' <summary>
    ''' Here 20490 plus 1 gives 20491, where hwg starts. That is a one-length entry between two
    ''' entries that are each 11 long.
    ''' </summary>
    Shared Function hwf() As String
        Return If(gwf(674), gwg(674, 20490, 1))
    End Function
    Shared Function hwg() As String
        Return If(gwf(675), gwg(675, 20491, 11))
    End Function
    Shared Function hwh() As String
        Return If(gwf(676), gwg(676, 20502, 14))
    End Function
    ''' <summary>
    ''' Here 20516 plus 2 gives 20518, where hwj starts.
    ''' </summary>
    Shared Function hwi() As String
        Return If(gwf(677), gwg(677, 20516, 2))
    End Function
    Shared Function hwj() As String
        Return If(gwf(678), gwg(678, 20518, 14))
    End Function
    Shared Function hwk() As String
        Return If(gwf(679), gwg(679, 20532, 9))
    End Function
    ''' <summary>
    ''' Here 20541 plus 31 gives 20572, where hwm starts.
    ''' </summary>
    Shared Function hwl() As String
        Return If(gwf(680), gwg(680, 20541, 31))
    End Function
    Shared Function hwm() As String
        Return If(gwf(681), gwg(681, 20572, 11))
    End Function
    Shared Function hwn() As String
        Return If(gwf(682), gwg(682, 20583, 19))
    End Function
    ''' <summary>
    ''' Here 20602 plus 24 gives 20626, where hwp starts.
    ''' </summary>
    Shared Function hwo() As String
        Return If(gwf(683), gwg(683, 20602, 24))
    End Function
    Shared Function hwp() As String
        Return If(gwf(684), gwg(684, 20626, 11))
    End Function
    Shared Function hwq() As String
        Return If(gwf(685), gwg(685, 20637, 14))
    End Function
    Shared Function hwr() As String
        Return If(gwf(686), gwg(686, 20651, 11))
    End Function
    Shared Function hws() As String
        Return If(gwf(687), gwg(687, 20662, 19))
    End Function
    ''' <summary>
    ''' Here 20681 plus 199 gives 20880, where hwu starts. It is followed by three entries that are
    ''' each 16 long, at 20880, 20896 and 20912.
    ''' </summary>
    Shared Function hwt() As String
        Return If(gwf(688), gwg(688, 20681, 199))
    End Function
    Shared Function hwu() As String
        Return If(gwf(689), gwg(689, 20880, 16))
    End Function
    Shared Function hwv() As String
        Return If(gwf(690), gwg(690, 20896, 16))
    End Function
    Shared Function hww() As String
        Return If(gwf(691), gwg(691, 20912, 16))
    End Function
    ''' <summary>
    ''' After the three 16-long entries, 20912 plus 16 gives 20928 for hwx. Then hwx's 6 gives 20934
    ''' for hwy.
    ''' </summary>
    Shared Function hwx() As String
        Return If(gwf(692), gwg(692, 20928, 6))
    End Function
    ''' <summary>
    ''' Here 20934 plus 16 gives 20950, where hwz starts.
    ''' </summary>
    Shared Function hwy() As String
        Return If(gwf(693), gwg(693, 20934, 16))
    End Function
    Shared Function hwz() As String
        Return If(gwf(694), gwg(694, 20950, 2))
    End Function
    Shared Function hxa() As String
        Return If(gwf(695), gwg(695, 20952, 2))
    End Function
    ''' <summary>
    ''' Here 20954 plus 1 gives 20955. It is preceded by two entries that are each 2 long, at 20950
    ''' and 20952.
    ''' </summary>
    Shared Function hxb() As String
        Return If(gwf(696), gwg(696, 20954, 1))
    End Function
    ''' <summary>
    ''' Here 20955 plus 7 gives 20962, where hxd starts.
    ''' </summary>
    Shared Function hxc() As String
        Return If(gwf(697), gwg(697, 20955, 7))
    End Function
    ''' <summary>
    ''' This is the last entry in this part. 20962 plus 26 ends at 20988, and slot 698 is the
    ''' highest cache index read here, which is why the cache must hold at least 699 elements.
    ''' </summary>
    Shared Function hxd() As String
        ' Because the chain has no gaps, the entries read here cover 20988 minus 6066, a span of
        ' 14922. That total is shared out among 350 accessors, one for each slot from 349 to 698.
        Return If(gwf(698), gwg(698, 20962, 26))
    End Function
End Class
End Namespace
