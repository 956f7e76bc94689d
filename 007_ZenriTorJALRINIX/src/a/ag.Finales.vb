Imports ZenriTor.JALRINIX
Namespace Global.a
    Partial Friend Class ag
        ''' <summary>
        ''' Every accessor follows one pattern. If(a, b) evaluates b only when a is Nothing, so gwg
        ''' is called only for a slot that still holds Nothing. A slot holding any string, including
        ''' an empty one, is returned as is without calling gwg. The first gwg argument repeats the
        ''' gwf index and must stay identical to it, because nothing but this line keeps the two in
        ''' step.
        ''' </summary>
        Public Shared Function ovl() As String
            ' The second and third gwg arguments are a start position and a length. Each start
            ' equals the previous start plus the previous length: 136808 + 43 = 136851, the start
            ' ovm uses. The spans therefore lie end to end with no gap or overlap.
            Return If(gwf(5379), gwg(5379, 136808, 43))
        End Function
        Public Shared Function ovm() As String
            ' The chain continues from ovl: 136851 + 18 = 136869, the start passed by ovn. Editing
            ' any length here without moving every later start would make neighbouring spans
            ' overlap or leave a gap.
            Return If(gwf(5380), gwg(5380, 136851, 18))
        End Function
        Public Shared Function ovn() As String
            Return If(gwf(5381), gwg(5381, 136869, 18))
        End Function
        Public Shared Function ovo() As String
            Return If(gwf(5382), gwg(5382, 136887, 19))
        End Function
        Public Shared Function ovp() As String
            Return If(gwf(5383), gwg(5383, 136906, 16))
        End Function
        Public Shared Function ovq() As String
            Return If(gwf(5384), gwg(5384, 136922, 17))
        End Function
        Public Shared Function ovr() As String
            Return If(gwf(5385), gwg(5385, 136939, 16))
        End Function
        Public Shared Function ovs() As String
            Return If(gwf(5386), gwg(5386, 136955, 30))
        End Function
        Public Shared Function ovt() As String
            Return If(gwf(5387), gwg(5387, 136985, 30))
        End Function
        Public Shared Function ovu() As String
            Return If(gwf(5388), gwg(5388, 137015, 18))
        End Function
        Public Shared Function ovv() As String
            Return If(gwf(5389), gwg(5389, 137033, 23))
        End Function
        Public Shared Function ovw() As String
            Return If(gwf(5390), gwg(5390, 137056, 17))
        End Function
        Public Shared Function ovx() As String
            ' The indices rise by exactly one per accessor from 5379, so the cache slot for a
            ' method can be read off its position in this sequence.
            Return If(gwf(5391), gwg(5391, 137073, 20))
        End Function
        Public Shared Function ovy() As String
            Return If(gwf(5392), gwg(5392, 137093, 17))
        End Function
        Public Shared Function ovz() As String
            Return If(gwf(5393), gwg(5393, 137110, 16))
        End Function
        Public Shared Function owa() As String
            Return If(gwf(5394), gwg(5394, 137126, 22))
        End Function
        Public Shared Function owb() As String
            Return If(gwf(5395), gwg(5395, 137148, 22))
        End Function
        Public Shared Function owc() As String
            Return If(gwf(5396), gwg(5396, 137170, 16))
        End Function
        Public Shared Function owd() As String
            Return If(gwf(5397), gwg(5397, 137186, 16))
        End Function
        Public Shared Function owe() As String
            Return If(gwf(5398), gwg(5398, 137202, 18))
        End Function
        Public Shared Function owf() As String
            Return If(gwf(5399), gwg(5399, 137220, 33))
        End Function
        Public Shared Function owg() As String
            ' This span is longer than most of its neighbours: 137253 + 69 = 137322, where owh
            ' starts.
            Return If(gwf(5400), gwg(5400, 137253, 69))
        End Function
        Public Shared Function owh() As String
            Return If(gwf(5401), gwg(5401, 137322, 57))
        End Function
        Public Shared Function owi() As String
            Return If(gwf(5402), gwg(5402, 137379, 8))
        End Function
        Public Shared Function owj() As String
            Return If(gwf(5403), gwg(5403, 137387, 8))
        End Function
        Public Shared Function owk() As String
            Return If(gwf(5404), gwg(5404, 137395, 16))
        End Function
        Public Shared Function owl() As String
            Return If(gwf(5405), gwg(5405, 137411, 7))
        End Function
        Public Shared Function owm() As String
            Return If(gwf(5406), gwg(5406, 137418, 8))
        End Function
        Public Shared Function own() As String
            Return If(gwf(5407), gwg(5407, 137426, 8))
        End Function
        Public Shared Function owo() As String
            Return If(gwf(5408), gwg(5408, 137434, 8))
        End Function
        Public Shared Function owp() As String
            Return If(gwf(5409), gwg(5409, 137442, 7))
        End Function
        Public Shared Function owq() As String
            ' Six characters from 137449, so the next start is 137449 + 6 = 137455, as owr passes.
            Return If(gwf(5410), gwg(5410, 137449, 6))
        End Function
        Public Shared Function owr() As String
            Return If(gwf(5411), gwg(5411, 137455, 8))
        End Function
        Public Shared Function ows() As String
            Return If(gwf(5412), gwg(5412, 137463, 13))
        End Function
        Public Shared Function owt() As String
            Return If(gwf(5413), gwg(5413, 137476, 8))
        End Function
        Public Shared Function owu() As String
            Return If(gwf(5414), gwg(5414, 137484, 9))
        End Function
        Public Shared Function owv() As String
            Return If(gwf(5415), gwg(5415, 137493, 18))
        End Function
        Public Shared Function oww() As String
            Return If(gwf(5416), gwg(5416, 137511, 15))
        End Function
        Public Shared Function owx() As String
            Return If(gwf(5417), gwg(5417, 137526, 16))
        End Function
        Public Shared Function owy() As String
            Return If(gwf(5418), gwg(5418, 137542, 19))
        End Function
        Public Shared Function owz() As String
            Return If(gwf(5419), gwg(5419, 137561, 20))
        End Function
        Public Shared Function oxa() As String
            ' One of the larger spans. 137581 + 642 = 138223, the start used by oxb, so the run of
            ' small spans after it depends on this length being exact.
            Return If(gwf(5420), gwg(5420, 137581, 642))
        End Function
        Public Shared Function oxb() As String
            Return If(gwf(5421), gwg(5421, 138223, 22))
        End Function
        Public Shared Function oxc() As String
            Return If(gwf(5422), gwg(5422, 138245, 38))
        End Function
        Public Shared Function oxd() As String
            Return If(gwf(5423), gwg(5423, 138283, 206))
        End Function
        Public Shared Function oxe() As String
            ' The span reaches 1807 characters: 138489 + 1807 = 140296, where oxf begins.
            Return If(gwf(5424), gwg(5424, 138489, 1807))
        End Function
        Public Shared Function oxf() As String
            Return If(gwf(5425), gwg(5425, 140296, 345))
        End Function
        Public Shared Function oxg() As String
            Return If(gwf(5426), gwg(5426, 140641, 81))
        End Function
        Public Shared Function oxh() As String
            Return If(gwf(5427), gwg(5427, 140722, 18))
        End Function
        Public Shared Function oxi() As String
            Return If(gwf(5428), gwg(5428, 140740, 17))
        End Function
        Public Shared Function oxj() As String
            Return If(gwf(5429), gwg(5429, 140757, 15))
        End Function
        Public Shared Function oxk() As String
            Return If(gwf(5430), gwg(5430, 140772, 16))
        End Function
        Public Shared Function oxl() As String
            Return If(gwf(5431), gwg(5431, 140788, 16))
        End Function
        Public Shared Function oxm() As String
            Return If(gwf(5432), gwg(5432, 140804, 16))
        End Function
        Public Shared Function oxn() As String
            Return If(gwf(5433), gwg(5433, 140820, 18))
        End Function
        Public Shared Function oxo() As String
            Return If(gwf(5434), gwg(5434, 140838, 23))
        End Function
        Public Shared Function oxp() As String
            Return If(gwf(5435), gwg(5435, 140861, 18))
        End Function
        Public Shared Function oxq() As String
            Return If(gwf(5436), gwg(5436, 140879, 19))
        End Function
        Public Shared Function oxr() As String
            Return If(gwf(5437), gwg(5437, 140898, 32))
        End Function
        Public Shared Function oxs() As String
            Return If(gwf(5438), gwg(5438, 140930, 29))
        End Function
        Public Shared Function oxt() As String
            Return If(gwf(5439), gwg(5439, 140959, 30))
        End Function
        Public Shared Function oxu() As String
            Return If(gwf(5440), gwg(5440, 140989, 33))
        End Function
        Public Shared Function oxv() As String
            Return If(gwf(5441), gwg(5441, 141022, 34))
        End Function
        Public Shared Function oxw() As String
            Return If(gwf(5442), gwg(5442, 141056, 87))
        End Function
        Public Shared Function oxx() As String
            Return If(gwf(5443), gwg(5443, 141143, 28))
        End Function
        Public Shared Function oxy() As String
            ' 141171 + 98 = 141269, the start oxz passes. Lengths vary freely, so only the running
            ' sum, not the size of a text, fixes where the next one starts.
            Return If(gwf(5444), gwg(5444, 141171, 98))
        End Function
        Public Shared Function oxz() As String
            Return If(gwf(5445), gwg(5445, 141269, 8))
        End Function
        Public Shared Function oya() As String
            Return If(gwf(5446), gwg(5446, 141277, 8))
        End Function
        Public Shared Function oyb() As String
            Return If(gwf(5447), gwg(5447, 141285, 12))
        End Function
        Public Shared Function oyc() As String
            Return If(gwf(5448), gwg(5448, 141297, 12))
        End Function
        Public Shared Function oyd() As String
            Return If(gwf(5449), gwg(5449, 141309, 12))
        End Function
        Public Shared Function oye() As String
            Return If(gwf(5450), gwg(5450, 141321, 12))
        End Function
        Public Shared Function oyf() As String
            Return If(gwf(5451), gwg(5451, 141333, 12))
        End Function
        Public Shared Function oyg() As String
            Return If(gwf(5452), gwg(5452, 141345, 19))
        End Function
        Public Shared Function oyh() As String
            Return If(gwf(5453), gwg(5453, 141364, 20))
        End Function
        Public Shared Function oyi() As String
            Return If(gwf(5454), gwg(5454, 141384, 19))
        End Function
        Public Shared Function oyj() As String
            Return If(gwf(5455), gwg(5455, 141403, 19))
        End Function
        Public Shared Function oyk() As String
            Return If(gwf(5456), gwg(5456, 141422, 20))
        End Function
        Public Shared Function oyl() As String
            Return If(gwf(5457), gwg(5457, 141442, 8))
        End Function
        Public Shared Function oym() As String
            Return If(gwf(5458), gwg(5458, 141450, 8))
        End Function
        Public Shared Function oyn() As String
            Return If(gwf(5459), gwg(5459, 141458, 8))
        End Function
        Public Shared Function oyo() As String
            Return If(gwf(5460), gwg(5460, 141466, 14))
        End Function
        Public Shared Function oyp() As String
            Return If(gwf(5461), gwg(5461, 141480, 12))
        End Function
        Public Shared Function oyq() As String
            Return If(gwf(5462), gwg(5462, 141492, 12))
        End Function
        Public Shared Function oyr() As String
            Return If(gwf(5463), gwg(5463, 141504, 19))
        End Function
        Public Shared Function oys() As String
            Return If(gwf(5464), gwg(5464, 141523, 12))
        End Function
        Public Shared Function oyt() As String
            Return If(gwf(5465), gwg(5465, 141535, 8))
        End Function
        Public Shared Function oyu() As String
            Return If(gwf(5466), gwg(5466, 141543, 20))
        End Function
        Public Shared Function oyv() As String
            Return If(gwf(5467), gwg(5467, 141563, 12))
        End Function
        Public Shared Function oyw() As String
            ' 141575 + 284 = 141859, the start for oyx, which in turn ends at 141859 + 190 =
            ' 142049 for oyy.
            Return If(gwf(5468), gwg(5468, 141575, 284))
        End Function
        Public Shared Function oyx() As String
            Return If(gwf(5469), gwg(5469, 141859, 190))
        End Function
        Public Shared Function oyy() As String
            Return If(gwf(5470), gwg(5470, 142049, 210))
        End Function
        Public Shared Function oyz() As String
            Return If(gwf(5471), gwg(5471, 142259, 18))
        End Function
        Public Shared Function oza() As String
            Return If(gwf(5472), gwg(5472, 142277, 19))
        End Function
        Public Shared Function ozb() As String
            Return If(gwf(5473), gwg(5473, 142296, 15))
        End Function
        Public Shared Function ozc() As String
            Return If(gwf(5474), gwg(5474, 142311, 16))
        End Function
        Public Shared Function ozd() As String
            Return If(gwf(5475), gwg(5475, 142327, 29))
        End Function
        Public Shared Function oze() As String
            Return If(gwf(5476), gwg(5476, 142356, 30))
        End Function
        Public Shared Function ozf() As String
            Return If(gwf(5477), gwg(5477, 142386, 34))
        End Function
        Public Shared Function ozg() As String
            Return If(gwf(5478), gwg(5478, 142420, 18))
        End Function
        Public Shared Function ozh() As String
            Return If(gwf(5479), gwg(5479, 142438, 8))
        End Function
        Public Shared Function ozi() As String
            Return If(gwf(5480), gwg(5480, 142446, 12))
        End Function
        Public Shared Function ozj() As String
            Return If(gwf(5481), gwg(5481, 142458, 15))
        End Function
        Public Shared Function ozk() As String
            ' The lengths 86, 65, 45, 21, 17, 16, 32 from here through ozq recur from pad through
            ' paj. Their starts still differ, 142473 here against 142973 there, so these are
            ' separate spans and separate cache slots.
            Return If(gwf(5482), gwg(5482, 142473, 86))
        End Function
        Public Shared Function ozl() As String
            Return If(gwf(5483), gwg(5483, 142559, 65))
        End Function
        Public Shared Function ozm() As String
            Return If(gwf(5484), gwg(5484, 142624, 45))
        End Function
        Public Shared Function ozn() As String
            Return If(gwf(5485), gwg(5485, 142669, 21))
        End Function
        Public Shared Function ozo() As String
            Return If(gwf(5486), gwg(5486, 142690, 17))
        End Function
        Public Shared Function ozp() As String
            Return If(gwf(5487), gwg(5487, 142707, 16))
        End Function
        Public Shared Function ozq() As String
            Return If(gwf(5488), gwg(5488, 142723, 32))
        End Function
        Public Shared Function ozr() As String
            Return If(gwf(5489), gwg(5489, 142755, 14))
        End Function
        Public Shared Function ozs() As String
            Return If(gwf(5490), gwg(5490, 142769, 11))
        End Function
        Public Shared Function ozt() As String
            Return If(gwf(5491), gwg(5491, 142780, 11))
        End Function
        Public Shared Function ozu() As String
            Return If(gwf(5492), gwg(5492, 142791, 15))
        End Function
        Public Shared Function ozv() As String
            Return If(gwf(5493), gwg(5493, 142806, 20))
        End Function
        Public Shared Function ozw() As String
            Return If(gwf(5494), gwg(5494, 142826, 15))
        End Function
        Public Shared Function ozx() As String
            Return If(gwf(5495), gwg(5495, 142841, 21))
        End Function
        Public Shared Function ozy() As String
            Return If(gwf(5496), gwg(5496, 142862, 28))
        End Function
        Public Shared Function ozz() As String
            Return If(gwf(5497), gwg(5497, 142890, 33))
        End Function
        Public Shared Function paa() As String
            Return If(gwf(5498), gwg(5498, 142923, 23))
        End Function
        Public Shared Function pab() As String
            Return If(gwf(5499), gwg(5499, 142946, 12))
        End Function
        Public Shared Function pac() As String
            Return If(gwf(5500), gwg(5500, 142958, 15))
        End Function
        Public Shared Function pad() As String
            ' Same length as ozk but a different start: 142973 + 86 = 143059, where pae begins.
            ' The spans must not be merged or reordered without recomputing every later start.
            Return If(gwf(5501), gwg(5501, 142973, 86))
        End Function
        Public Shared Function pae() As String
            Return If(gwf(5502), gwg(5502, 143059, 65))
        End Function
        Public Shared Function paf() As String
            Return If(gwf(5503), gwg(5503, 143124, 45))
        End Function
        Public Shared Function pag() As String
            Return If(gwf(5504), gwg(5504, 143169, 21))
        End Function
        Public Shared Function pah() As String
            Return If(gwf(5505), gwg(5505, 143190, 17))
        End Function
        Public Shared Function pai() As String
            Return If(gwf(5506), gwg(5506, 143207, 16))
        End Function
        Public Shared Function paj() As String
            Return If(gwf(5507), gwg(5507, 143223, 32))
        End Function
        Public Shared Function pak() As String
            Return If(gwf(5508), gwg(5508, 143255, 7))
        End Function
        Public Shared Function pal() As String
            Return If(gwf(5509), gwg(5509, 143262, 8))
        End Function
        Public Shared Function pam() As String
            Return If(gwf(5510), gwg(5510, 143270, 8))
        End Function
        Public Shared Function pan() As String
            Return If(gwf(5511), gwg(5511, 143278, 8))
        End Function
        Public Shared Function pao() As String
            Return If(gwf(5512), gwg(5512, 143286, 10))
        End Function
        Public Shared Function pap() As String
            Return If(gwf(5513), gwg(5513, 143296, 9))
        End Function
        Public Shared Function paq() As String
            Return If(gwf(5514), gwg(5514, 143305, 9))
        End Function
        Public Shared Function par() As String
            Return If(gwf(5515), gwg(5515, 143314, 6))
        End Function
        Public Shared Function pas() As String
            Return If(gwf(5516), gwg(5516, 143320, 19))
        End Function
        Public Shared Function pat() As String
            ' The shortest span so far at five characters: 143339 + 5 = 143344, the start pau
            ' uses.
            Return If(gwf(5517), gwg(5517, 143339, 5))
        End Function
        Public Shared Function pau() As String
            ' 143344 + 728 = 144072, the start passed by pav.
            Return If(gwf(5518), gwg(5518, 143344, 728))
        End Function
        Public Shared Function pav() As String
            Return If(gwf(5519), gwg(5519, 144072, 38))
        End Function
        Public Shared Function paw() As String
            Return If(gwf(5520), gwg(5520, 144110, 248))
        End Function
        Public Shared Function pax() As String
            ' One of the largest spans here: 144358 + 2448 = 146806, the start used by pay.
            Return If(gwf(5521), gwg(5521, 144358, 2448))
        End Function
        Public Shared Function pay() As String
            Return If(gwf(5522), gwg(5522, 146806, 410))
        End Function
        Public Shared Function paz() As String
            Return If(gwf(5523), gwg(5523, 147216, 107))
        End Function
        Public Shared Function pba() As String
            Return If(gwf(5524), gwg(5524, 147323, 18))
        End Function
        Public Shared Function pbb() As String
            Return If(gwf(5525), gwg(5525, 147341, 19))
        End Function
        Public Shared Function pbc() As String
            Return If(gwf(5526), gwg(5526, 147360, 15))
        End Function
        Public Shared Function pbd() As String
            Return If(gwf(5527), gwg(5527, 147375, 16))
        End Function
        Public Shared Function pbe() As String
            Return If(gwf(5528), gwg(5528, 147391, 20))
        End Function
        Public Shared Function pbf() As String
            Return If(gwf(5529), gwg(5529, 147411, 16))
        End Function
        Public Shared Function pbg() As String
            Return If(gwf(5530), gwg(5530, 147427, 18))
        End Function
        Public Shared Function pbh() As String
            Return If(gwf(5531), gwg(5531, 147445, 19))
        End Function
        Public Shared Function pbi() As String
            Return If(gwf(5532), gwg(5532, 147464, 19))
        End Function
        Public Shared Function pbj() As String
            Return If(gwf(5533), gwg(5533, 147483, 16))
        End Function
        Public Shared Function pbk() As String
            Return If(gwf(5534), gwg(5534, 147499, 16))
        End Function
        Public Shared Function pbl() As String
            Return If(gwf(5535), gwg(5535, 147515, 32))
        End Function
        Public Shared Function pbm() As String
            Return If(gwf(5536), gwg(5536, 147547, 29))
        End Function
        Public Shared Function pbn() As String
            Return If(gwf(5537), gwg(5537, 147576, 30))
        End Function
        Public Shared Function pbo() As String
            Return If(gwf(5538), gwg(5538, 147606, 33))
        End Function
        Public Shared Function pbp() As String
            Return If(gwf(5539), gwg(5539, 147639, 33))
        End Function
        Public Shared Function pbq() As String
            Return If(gwf(5540), gwg(5540, 147672, 34))
        End Function
        Public Shared Function pbr() As String
            Return If(gwf(5541), gwg(5541, 147706, 16))
        End Function
        Public Shared Function pbs() As String
            Return If(gwf(5542), gwg(5542, 147722, 121))
        End Function
        Public Shared Function pbt() As String
            Return If(gwf(5543), gwg(5543, 147843, 134))
        End Function
        Public Shared Function pbu() As String
            Return If(gwf(5544), gwg(5544, 147977, 28))
        End Function
        Public Shared Function pbv() As String
            Return If(gwf(5545), gwg(5545, 148005, 124))
        End Function
        Public Shared Function pbw() As String
            Return If(gwf(5546), gwg(5546, 148129, 8))
        End Function
        Public Shared Function pbx() As String
            Return If(gwf(5547), gwg(5547, 148137, 8))
        End Function
        Public Shared Function pby() As String
            Return If(gwf(5548), gwg(5548, 148145, 8))
        End Function
        Public Shared Function pbz() As String
            Return If(gwf(5549), gwg(5549, 148153, 12))
        End Function
        Public Shared Function pca() As String
            Return If(gwf(5550), gwg(5550, 148165, 12))
        End Function
        Public Shared Function pcb() As String
            Return If(gwf(5551), gwg(5551, 148177, 12))
        End Function
        Public Shared Function pcc() As String
            Return If(gwf(5552), gwg(5552, 148189, 12))
        End Function
        Public Shared Function pcd() As String
            Return If(gwf(5553), gwg(5553, 148201, 12))
        End Function
        Public Shared Function pce() As String
            Return If(gwf(5554), gwg(5554, 148213, 12))
        End Function
        Public Shared Function pcf() As String
            Return If(gwf(5555), gwg(5555, 148225, 9))
        End Function
        Public Shared Function pcg() As String
            ' Only three characters: 148234 + 3 = 148237, where pch starts. Even a span this short
            ' has its own slot, 5556.
            Return If(gwf(5556), gwg(5556, 148234, 3))
        End Function
        Public Shared Function pch() As String
            Return If(gwf(5557), gwg(5557, 148237, 20))
        End Function
        Public Shared Function pci() As String
            Return If(gwf(5558), gwg(5558, 148257, 19))
        End Function
        Public Shared Function pcj() As String
            Return If(gwf(5559), gwg(5559, 148276, 19))
        End Function
        Public Shared Function pck() As String
            Return If(gwf(5560), gwg(5560, 148295, 20))
        End Function
        Public Shared Function pcl() As String
            Return If(gwf(5561), gwg(5561, 148315, 10))
        End Function
        Public Shared Function pcm() As String
            Return If(gwf(5562), gwg(5562, 148325, 15))
        End Function
        Public Shared Function pcn() As String
            Return If(gwf(5563), gwg(5563, 148340, 15))
        End Function
        Public Shared Function pco() As String
            Return If(gwf(5564), gwg(5564, 148355, 8))
        End Function
        Public Shared Function pcp() As String
            Return If(gwf(5565), gwg(5565, 148363, 8))
        End Function
        Public Shared Function pcq() As String
            Return If(gwf(5566), gwg(5566, 148371, 8))
        End Function
        Public Shared Function pcr() As String
            Return If(gwf(5567), gwg(5567, 148379, 8))
        End Function
        Public Shared Function pcs() As String
            Return If(gwf(5568), gwg(5568, 148387, 8))
        End Function
        Public Shared Function pct() As String
            Return If(gwf(5569), gwg(5569, 148395, 8))
        End Function
        Public Shared Function pcu() As String
            Return If(gwf(5570), gwg(5570, 148403, 8))
        End Function
        Public Shared Function pcv() As String
            Return If(gwf(5571), gwg(5571, 148411, 8))
        End Function
        Public Shared Function pcw() As String
            Return If(gwf(5572), gwg(5572, 148419, 12))
        End Function
        Public Shared Function pcx() As String
            Return If(gwf(5573), gwg(5573, 148431, 12))
        End Function
        Public Shared Function pcy() As String
            Return If(gwf(5574), gwg(5574, 148443, 12))
        End Function
        Public Shared Function pcz() As String
            Return If(gwf(5575), gwg(5575, 148455, 12))
        End Function
        Public Shared Function pda() As String
            Return If(gwf(5576), gwg(5576, 148467, 8))
        End Function
        Public Shared Function pdb() As String
            Return If(gwf(5577), gwg(5577, 148475, 7))
        End Function
        Public Shared Function pdc() As String
            Return If(gwf(5578), gwg(5578, 148482, 17))
        End Function
        Public Shared Function pdd() As String
            Return If(gwf(5579), gwg(5579, 148499, 17))
        End Function
        Public Shared Function pde() As String
            Return If(gwf(5580), gwg(5580, 148516, 14))
        End Function
        Public Shared Function pdf() As String
            Return If(gwf(5581), gwg(5581, 148530, 14))
        End Function
        Public Shared Function pdg() As String
            Return If(gwf(5582), gwg(5582, 148544, 495))
        End Function
        Public Shared Function pdh() As String
            ' The largest span in this file: 149039 + 2701 = 151740, the start passed by pdi.
            Return If(gwf(5583), gwg(5583, 149039, 2701))
        End Function
        Public Shared Function pdi() As String
            Return If(gwf(5584), gwg(5584, 151740, 88))
        End Function
        Public Shared Function pdj() As String
            Return If(gwf(5585), gwg(5585, 151828, 7))
        End Function
        Public Shared Function pdk() As String
            Return If(gwf(5586), gwg(5586, 151835, 16))
        End Function
        Public Shared Function pdl() As String
            Return If(gwf(5587), gwg(5587, 151851, 9))
        End Function
        Public Shared Function pdm() As String
            Return If(gwf(5588), gwg(5588, 151860, 15))
        End Function
        Public Shared Function pdn() As String
            ' 151875 + 1021 = 152896, where pdo begins.
            Return If(gwf(5589), gwg(5589, 151875, 1021))
        End Function
        Public Shared Function pdo() As String
            Return If(gwf(5590), gwg(5590, 152896, 154))
        End Function
        Public Shared Function pdp() As String
            Return If(gwf(5591), gwg(5591, 153050, 331))
        End Function
        Public Shared Function pdq() As String
            Return If(gwf(5592), gwg(5592, 153381, 130))
        End Function
        Public Shared Function pdr() As String
            Return If(gwf(5593), gwg(5593, 153511, 18))
        End Function
        Public Shared Function pds() As String
            Return If(gwf(5594), gwg(5594, 153529, 19))
        End Function
        Public Shared Function pdt() As String
            Return If(gwf(5595), gwg(5595, 153548, 15))
        End Function
        Public Shared Function pdu() As String
            Return If(gwf(5596), gwg(5596, 153563, 16))
        End Function
        Public Shared Function pdv() As String
            Return If(gwf(5597), gwg(5597, 153579, 20))
        End Function
        Public Shared Function pdw() As String
            Return If(gwf(5598), gwg(5598, 153599, 19))
        End Function
        Public Shared Function pdx() As String
            Return If(gwf(5599), gwg(5599, 153618, 19))
        End Function
        Public Shared Function pdy() As String
            Return If(gwf(5600), gwg(5600, 153637, 17))
        End Function
        Public Shared Function pdz() As String
            Return If(gwf(5601), gwg(5601, 153654, 20))
        End Function
        Public Shared Function pea() As String
            Return If(gwf(5602), gwg(5602, 153674, 23))
        End Function
        Public Shared Function peb() As String
            Return If(gwf(5603), gwg(5603, 153697, 31))
        End Function
        Public Shared Function pec() As String
            Return If(gwf(5604), gwg(5604, 153728, 31))
        End Function
        Public Shared Function ped() As String
            Return If(gwf(5605), gwg(5605, 153759, 28))
        End Function
        Public Shared Function pee() As String
            Return If(gwf(5606), gwg(5606, 153787, 28))
        End Function
        Public Shared Function pef() As String
            Return If(gwf(5607), gwg(5607, 153815, 16))
        End Function
        Public Shared Function peg() As String
            Return If(gwf(5608), gwg(5608, 153831, 152))
        End Function
        Public Shared Function peh() As String
            Return If(gwf(5609), gwg(5609, 153983, 12))
        End Function
        Public Shared Function pei() As String
            Return If(gwf(5610), gwg(5610, 153995, 13))
        End Function
        Public Shared Function pej() As String
            Return If(gwf(5611), gwg(5611, 154008, 8))
        End Function
        Public Shared Function pek() As String
            Return If(gwf(5612), gwg(5612, 154016, 180))
        End Function
        Public Shared Function pel() As String
            Return If(gwf(5613), gwg(5613, 154196, 185))
        End Function
        Public Shared Function pem() As String
            ' 154381 + 1379 = 155760, the start used by pen.
            Return If(gwf(5614), gwg(5614, 154381, 1379))
        End Function
        Public Shared Function pen() As String
            Return If(gwf(5615), gwg(5615, 155760, 14))
        End Function
        Public Shared Function peo() As String
            Return If(gwf(5616), gwg(5616, 155774, 10))
        End Function
        Public Shared Function pep() As String
            Return If(gwf(5617), gwg(5617, 155784, 6))
        End Function
        Public Shared Function peq() As String
            Return If(gwf(5618), gwg(5618, 155790, 21))
        End Function
        Public Shared Function per() As String
            Return If(gwf(5619), gwg(5619, 155811, 447))
        End Function
        Public Shared Function pes() As String
            Return If(gwf(5620), gwg(5620, 156258, 43))
        End Function
        Public Shared Function pet() As String
            Return If(gwf(5621), gwg(5621, 156301, 18))
        End Function
        Public Shared Function peu() As String
            Return If(gwf(5622), gwg(5622, 156319, 33))
        End Function
        Public Shared Function pev() As String
            Return If(gwf(5623), gwg(5623, 156352, 8))
        End Function
        Public Shared Function pew() As String
            Return If(gwf(5624), gwg(5624, 156360, 8))
        End Function
        Public Shared Function pex() As String
            Return If(gwf(5625), gwg(5625, 156368, 596))
        End Function
        Public Shared Function pey() As String
            Return If(gwf(5626), gwg(5626, 156964, 208))
        End Function
        Public Shared Function pez() As String
            ' 157172 + 1498 = 158670, the start passed by pfa.
            Return If(gwf(5627), gwg(5627, 157172, 1498))
        End Function
        Public Shared Function pfa() As String
            Return If(gwf(5628), gwg(5628, 158670, 84))
        End Function
        Public Shared Function pfb() As String
            Return If(gwf(5629), gwg(5629, 158754, 68))
        End Function
        Public Shared Function pfc() As String
            Return If(gwf(5630), gwg(5630, 158822, 18))
        End Function
        Public Shared Function pfd() As String
            Return If(gwf(5631), gwg(5631, 158840, 19))
        End Function
        Public Shared Function pfe() As String
            Return If(gwf(5632), gwg(5632, 158859, 20))
        End Function
        Public Shared Function pff() As String
            Return If(gwf(5633), gwg(5633, 158879, 16))
        End Function
        Public Shared Function pfg() As String
            Return If(gwf(5634), gwg(5634, 158895, 66))
        End Function
        Public Shared Function pfh() As String
            Return If(gwf(5635), gwg(5635, 158961, 95))
        End Function
        Public Shared Function pfi() As String
            Return If(gwf(5636), gwg(5636, 159056, 9))
        End Function
        Public Shared Function pfj() As String
            Return If(gwf(5637), gwg(5637, 159065, 7))
        End Function
        Public Shared Function pfk() As String
            Return If(gwf(5638), gwg(5638, 159072, 7))
        End Function
        Public Shared Function pfl() As String
            Return If(gwf(5639), gwg(5639, 159079, 7))
        End Function
        Public Shared Function pfm() As String
            Return If(gwf(5640), gwg(5640, 159086, 18))
        End Function
        Public Shared Function pfn() As String
            Return If(gwf(5641), gwg(5641, 159104, 7))
        End Function
        Public Shared Function pfo() As String
            Return If(gwf(5642), gwg(5642, 159111, 10))
        End Function
        Public Shared Function pfp() As String
            Return If(gwf(5643), gwg(5643, 159121, 11))
        End Function
        Public Shared Function pfq() As String
            Return If(gwf(5644), gwg(5644, 159132, 19))
        End Function
        Public Shared Function pfr() As String
            Return If(gwf(5645), gwg(5645, 159151, 12))
        End Function
        Public Shared Function pfs() As String
            Return If(gwf(5646), gwg(5646, 159163, 138))
        End Function
        Public Shared Function pft() As String
            Return If(gwf(5647), gwg(5647, 159301, 113))
        End Function
        Public Shared Function pfu() As String
            Return If(gwf(5648), gwg(5648, 159414, 89))
        End Function
        Public Shared Function pfv() As String
            Return If(gwf(5649), gwg(5649, 159503, 140))
        End Function
        Public Shared Function pfw() As String
            Return If(gwf(5650), gwg(5650, 159643, 11))
        End Function
        Public Shared Function pfx() As String
            Return If(gwf(5651), gwg(5651, 159654, 11))
        End Function
        Public Shared Function pfy() As String
            Return If(gwf(5652), gwg(5652, 159665, 10))
        End Function
        Public Shared Function pfz() As String
            Return If(gwf(5653), gwg(5653, 159675, 11))
        End Function
        ''' <summary>
        ''' The spans from pfw to pgz are all between 9 and 18 characters, yet each still advances
        ''' the start by its own length. For example, 159686 + 12 = 159698 for pgb.
        ''' </summary>
        Public Shared Function pga() As String
            Return If(gwf(5654), gwg(5654, 159686, 12))
        End Function
        Public Shared Function pgb() As String
            Return If(gwf(5655), gwg(5655, 159698, 11))
        End Function
        Public Shared Function pgc() As String
            Return If(gwf(5656), gwg(5656, 159709, 9))
        End Function
        Public Shared Function pgd() As String
            Return If(gwf(5657), gwg(5657, 159718, 11))
        End Function
        Public Shared Function pge() As String
            Return If(gwf(5658), gwg(5658, 159729, 13))
        End Function
        Public Shared Function pgf() As String
            Return If(gwf(5659), gwg(5659, 159742, 11))
        End Function
        Public Shared Function pgg() As String
            Return If(gwf(5660), gwg(5660, 159753, 17))
        End Function
        Public Shared Function pgh() As String
            Return If(gwf(5661), gwg(5661, 159770, 11))
        End Function
        Public Shared Function pgi() As String
            Return If(gwf(5662), gwg(5662, 159781, 12))
        End Function
        Public Shared Function pgj() As String
            Return If(gwf(5663), gwg(5663, 159793, 11))
        End Function
        Public Shared Function pgk() As String
            Return If(gwf(5664), gwg(5664, 159804, 12))
        End Function
        Public Shared Function pgl() As String
            Return If(gwf(5665), gwg(5665, 159816, 10))
        End Function
        Public Shared Function pgm() As String
            Return If(gwf(5666), gwg(5666, 159826, 12))
        End Function
        Public Shared Function pgn() As String
            Return If(gwf(5667), gwg(5667, 159838, 10))
        End Function
        Public Shared Function pgo() As String
            Return If(gwf(5668), gwg(5668, 159848, 13))
        End Function
        Public Shared Function pgp() As String
            Return If(gwf(5669), gwg(5669, 159861, 10))
        End Function
        Public Shared Function pgq() As String
            Return If(gwf(5670), gwg(5670, 159871, 12))
        End Function
        Public Shared Function pgr() As String
            Return If(gwf(5671), gwg(5671, 159883, 11))
        End Function
        Public Shared Function pgs() As String
            Return If(gwf(5672), gwg(5672, 159894, 13))
        End Function
        Public Shared Function pgt() As String
            Return If(gwf(5673), gwg(5673, 159907, 10))
        End Function
        Public Shared Function pgu() As String
            Return If(gwf(5674), gwg(5674, 159917, 14))
        End Function
        Public Shared Function pgv() As String
            Return If(gwf(5675), gwg(5675, 159931, 18))
        End Function
        Public Shared Function pgw() As String
            Return If(gwf(5676), gwg(5676, 159949, 13))
        End Function
        Public Shared Function pgx() As String
            Return If(gwf(5677), gwg(5677, 159962, 13))
        End Function
        Public Shared Function pgy() As String
            Return If(gwf(5678), gwg(5678, 159975, 13))
        End Function
        Public Shared Function pgz() As String
            Return If(gwf(5679), gwg(5679, 159988, 14))
        End Function
        Public Shared Function pha() As String
            Return If(gwf(5680), gwg(5680, 160002, 19))
        End Function
        Public Shared Function phb() As String
            ' 160021 + 460 = 160481, where phc starts. That span runs to 160481 + 294 = 160775,
            ' the start for phd.
            Return If(gwf(5681), gwg(5681, 160021, 460))
        End Function
        Public Shared Function phc() As String
            Return If(gwf(5682), gwg(5682, 160481, 294))
        End Function
        Public Shared Function phd() As String
            Return If(gwf(5683), gwg(5683, 160775, 57))
        End Function
        Public Shared Function phe() As String
            Return If(gwf(5684), gwg(5684, 160832, 25))
        End Function
        Public Shared Function phf() As String
            Return If(gwf(5685), gwg(5685, 160857, 25))
        End Function
        Public Shared Function phg() As String
            Return If(gwf(5686), gwg(5686, 160882, 24))
        End Function
        Public Shared Function phh() As String
            Return If(gwf(5687), gwg(5687, 160906, 26))
        End Function
        Public Shared Function phi() As String
            Return If(gwf(5688), gwg(5688, 160932, 23))
        End Function
        Public Shared Function phj() As String
            Return If(gwf(5689), gwg(5689, 160955, 27))
        End Function
        Public Shared Function phk() As String
            Return If(gwf(5690), gwg(5690, 160982, 31))
        End Function
        Public Shared Function phl() As String
            Return If(gwf(5691), gwg(5691, 161013, 26))
        End Function
        Public Shared Function phm() As String
            Return If(gwf(5692), gwg(5692, 161039, 25))
        End Function
        Public Shared Function phn() As String
            Return If(gwf(5693), gwg(5693, 161064, 25))
        End Function
        Public Shared Function pho() As String
            Return If(gwf(5694), gwg(5694, 161089, 26))
        End Function
        Public Shared Function php() As String
            Return If(gwf(5695), gwg(5695, 161115, 40))
        End Function
        Public Shared Function phq() As String
            Return If(gwf(5696), gwg(5696, 161155, 116))
        End Function
        ''' <summary>
        ''' Three seven-character spans in a row: 161271, 161278 and 161285, each seven past the one
        ''' before.
        ''' </summary>
        Public Shared Function phr() As String
            Return If(gwf(5697), gwg(5697, 161271, 7))
        End Function
        Public Shared Function phs() As String
            Return If(gwf(5698), gwg(5698, 161278, 7))
        End Function
        Public Shared Function pht() As String
            Return If(gwf(5699), gwg(5699, 161285, 7))
        End Function
        Public Shared Function phu() As String
            Return If(gwf(5700), gwg(5700, 161292, 8))
        End Function
        Public Shared Function phv() As String
            Return If(gwf(5701), gwg(5701, 161300, 8))
        End Function
        Public Shared Function phw() As String
            Return If(gwf(5702), gwg(5702, 161308, 16))
        End Function
        Public Shared Function phx() As String
            Return If(gwf(5703), gwg(5703, 161324, 9))
        End Function
        Public Shared Function phy() As String
            Return If(gwf(5704), gwg(5704, 161333, 51))
        End Function
        Public Shared Function phz() As String
            Return If(gwf(5705), gwg(5705, 161384, 15))
        End Function
        Public Shared Function pia() As String
            Return If(gwf(5706), gwg(5706, 161399, 146))
        End Function
        Public Shared Function pib() As String
            Return If(gwf(5707), gwg(5707, 161545, 126))
        End Function
        Public Shared Function pic() As String
            Return If(gwf(5708), gwg(5708, 161671, 200))
        End Function
        Public Shared Function pid() As String
            Return If(gwf(5709), gwg(5709, 161871, 171))
        End Function
        Public Shared Function pie() As String
            ' 162042 + 22 = 162064, the start passed by pif.
            Return If(gwf(5710), gwg(5710, 162042, 22))
        End Function
        Public Shared Function pif() As String
            ' The last accessor in this file. Its span ends at 162064 + 8 = 162072, so a text
            ' added after it would start there with index 5712, and gwf would then need a slot at
            ' that index.
            Return If(gwf(5711), gwg(5711, 162064, 8))
        End Function
    End Class
End Namespace
