''' <summary>
''' Builds a lookup table of entries of the RAL_COLORS structure in the shared array uRal. Each
''' entry pairs a string code such as "1000" or "1035M" with three integer values. Load_RALs is the
''' only code here that writes to the table. It assigns all 213 slots, index 0 through 212, in one
''' fixed run of literal assignments. Until it has run, every slot holds the structure defaults, a
''' Nothing name and three zeros, so callers must invoke it once before reading uRal; because both
''' the array and the structure are Public in a Module, any code in the project can read or
''' overwrite entries directly.
''' </summary>
Module modRALs
    ''' <summary>
    ''' Value type with four public fields and no constructor, so an unfilled element has sName set
    ''' to Nothing and all three integers set to 0. Because it is a Structure, assigning to a field
    ''' through uRal(i) writes straight into the array slot, while copying uRal(i) into a local
    ''' variable and changing that copy leaves the array untouched.
    ''' </summary>
    Public Structure RAL_COLORS
        ''' <summary>
        ''' Key of the entry. It has to stay a String because several names carry a trailing letter,
        ''' for example "1035M", which a numeric parse would reject. Every name written by Load_RALs
        ''' is distinct, and the table is in ascending ordinal order by this field, so a search over
        ''' indices 0 to 212 finds at most one exact match.
        ''' </summary>
        Public sName As String
        ''' <summary>
        ''' iR, iG and iB receive only literals from 0 to 255 anywhere in Load_RALs, and both ends
        ''' of that range occur (index 35 holds 255, 19, 0). Each value would therefore fit in a
        ''' Byte, even though the fields are declared as Integer and will accept any Integer that
        ''' other code assigns.
        ''' </summary>
        Public iR As Integer
        Public iG As Integer
        Public iB As Integer
    End Structure

    ''' <summary>
    ''' VB sizes an array by its upper bound, so 212 gives 213 slots, indices 0 through 212, and
    ''' Load_RALs fills exactly that many. Adding an entry means raising this bound and giving the
    ''' new block the next free index. A block that assigns iC = 213 while the bound stays at 212
    ''' throws IndexOutOfRangeException when Load_RALs runs. Loops that scan the table can take the
    ''' last index from UBound(uRal) rather than a literal.
    ''' </summary>
    Public uRal(212) As RAL_COLORS

    ''' <summary>
    ''' Fills uRal by straight-line assignment, with no loop or calculation. A second call writes
    ''' the same literals again, so the table comes back to these values and any edits made to uRal
    ''' in between are lost. Entries are grouped by leading digit: 1xxx at indices 0 to 29, 2xxx at
    ''' 30 to 42, 3xxx at 43 to 67, 4xxx at 68 to 79, 5xxx at 80 to 104, 6xxx at 105 to 140, 7xxx at
    ''' 141 to 178, 8xxx at 179 to 198 and 9xxx at 199 to 212.
    ''' </summary>
    Public Sub Load_RALs()
        ' A local Integer starts at 0 in VB, so the first block writes to index 0 without
        ' assigning iC. Every later block sets iC from a literal rather than incrementing it.
        ' Reordering or deleting a block therefore leaves one slot unwritten and another written
        ' twice, unless the literals are renumbered to match.
        Dim iC As Integer

        ' iC = 0
        uRal(iC).sName = "1000"
        ' Together with the name written just above, this lands in uRal(0), because iC still holds
        ' its initial 0. "1000" is the lowest name in the table.
        uRal(iC).iR = 202
        uRal(iC).iG = 191
        uRal(iC).iB = 142

        ' iC = 1
        iC = 1
        ' Every block from here to the end has the same shape: iC is set to the slot number, then
        ' the four fields are written. The values come only from these literals.
        uRal(iC).sName = "1001"
        uRal(iC).iR = 205
        uRal(iC).iG = 180
        uRal(iC).iB = 138

        ' iC = 2
        iC = 2
        uRal(iC).sName = "1002"
        uRal(iC).iR = 207
        uRal(iC).iG = 174
        uRal(iC).iB = 117

        ' iC = 3
        iC = 3
        uRal(iC).sName = "1003"
        uRal(iC).iR = 243
        uRal(iC).iG = 173
        uRal(iC).iB = 30

        ' iC = 4
        iC = 4
        uRal(iC).sName = "1004"
        uRal(iC).iR = 222
        uRal(iC).iG = 163
        uRal(iC).iB = 27

        ' iC = 5
        iC = 5
        uRal(iC).sName = "1005"
        uRal(iC).iR = 199
        uRal(iC).iG = 149
        uRal(iC).iB = 31

        ' iC = 6
        iC = 6
        uRal(iC).sName = "1006"
        uRal(iC).iR = 222
        uRal(iC).iG = 151
        uRal(iC).iB = 30

        ' iC = 7
        iC = 7
        uRal(iC).sName = "1007"
        uRal(iC).iR = 227
        uRal(iC).iG = 147
        uRal(iC).iB = 28

        ' iC = 8
        iC = 8
        ' Slot numbers and name numbers drift apart here. Index 8 holds "1011" because names 1008
        ' to 1010 have no entry, so subtracting 1000 from "1011" gives 11, not 8. A name therefore
        ' cannot be turned into an index by arithmetic; finding an entry needs a comparison
        ' against sName.
        uRal(iC).sName = "1011"
        uRal(iC).iR = 174
        uRal(iC).iG = 136
        uRal(iC).iB = 92

        ' iC = 9
        iC = 9
        uRal(iC).sName = "1012"
        uRal(iC).iR = 216
        uRal(iC).iG = 180
        uRal(iC).iB = 62

        ' iC = 10
        iC = 10
        uRal(iC).sName = "1013"
        uRal(iC).iR = 226
        uRal(iC).iG = 221
        uRal(iC).iB = 202

        ' iC = 11
        iC = 11
        uRal(iC).sName = "1014"
        uRal(iC).iR = 217
        uRal(iC).iG = 200
        uRal(iC).iB = 158

        ' iC = 12
        iC = 12
        uRal(iC).sName = "1015"
        uRal(iC).iR = 227
        uRal(iC).iG = 214
        uRal(iC).iB = 187

        ' iC = 13
        iC = 13
        uRal(iC).sName = "1016"
        uRal(iC).iR = 231
        uRal(iC).iG = 225
        uRal(iC).iB = 70

        ' iC = 14
        iC = 14
        uRal(iC).sName = "1017"
        uRal(iC).iR = 241
        uRal(iC).iG = 174
        uRal(iC).iB = 92

        ' iC = 15
        iC = 15
        uRal(iC).sName = "1018"
        uRal(iC).iR = 241
        uRal(iC).iG = 207
        uRal(iC).iB = 68

        ' iC = 16
        iC = 16
        uRal(iC).sName = "1019"
        uRal(iC).iR = 165
        uRal(iC).iG = 149
        uRal(iC).iB = 129

        ' iC = 17
        iC = 17
        uRal(iC).sName = "1020"
        uRal(iC).iR = 160
        uRal(iC).iG = 149
        uRal(iC).iB = 109

        ' iC = 18
        iC = 18
        uRal(iC).sName = "1021"
        uRal(iC).iR = 239
        uRal(iC).iG = 187
        uRal(iC).iB = 4

        ' iC = 19
        iC = 19
        ' Compared with index 18 just above, this entry differs only in the last value, 8 against
        ' 4. A nearest-value search over all three integers therefore separates the two by a
        ' distance of only 4 on one component.
        uRal(iC).sName = "1023"
        uRal(iC).iR = 239
        uRal(iC).iG = 187
        uRal(iC).iB = 8

        ' iC = 20
        iC = 20
        uRal(iC).sName = "1024"
        uRal(iC).iR = 184
        uRal(iC).iG = 150
        uRal(iC).iB = 88

        ' iC = 21
        iC = 21
        uRal(iC).sName = "1026"
        uRal(iC).iR = 239
        uRal(iC).iG = 251
        uRal(iC).iB = 0

        ' iC = 22
        iC = 22
        uRal(iC).sName = "1027"
        uRal(iC).iR = 166
        uRal(iC).iG = 134
        uRal(iC).iB = 49

        ' iC = 23
        iC = 23
        uRal(iC).sName = "1028"
        uRal(iC).iR = 251
        uRal(iC).iG = 161
        uRal(iC).iB = 2

        ' iC = 24
        iC = 24
        uRal(iC).sName = "1032"
        uRal(iC).iR = 220
        uRal(iC).iG = 168
        uRal(iC).iB = 38

        ' iC = 25
        iC = 25
        uRal(iC).sName = "1033"
        uRal(iC).iR = 245
        uRal(iC).iG = 159
        uRal(iC).iB = 57

        ' iC = 26
        iC = 26
        uRal(iC).sName = "1034"
        uRal(iC).iR = 231
        uRal(iC).iG = 163
        uRal(iC).iB = 95

        ' iC = 27
        iC = 27
        ' This is the first name with a letter suffix. The M is stored as part of the string, so
        ' an exact comparison with "1035" does not match it, and any caller that adds or strips
        ' the suffix must do so the same way for every name that ends in M below.
        uRal(iC).sName = "1035M"
        uRal(iC).iR = 136
        uRal(iC).iG = 130
        uRal(iC).iB = 110

        ' iC = 28
        iC = 28
        uRal(iC).sName = "1036M"
        uRal(iC).iR = 134
        uRal(iC).iG = 112
        uRal(iC).iB = 69

        ' iC = 29
        iC = 29
        uRal(iC).sName = "1037"
        uRal(iC).iR = 234
        uRal(iC).iG = 152
        uRal(iC).iB = 41

        ' iC = 30
        iC = 30
        ' Index 30 starts the run of names that begin with 2. The 1xxx run above holds 30 entries,
        ' indices 0 to 29, and the two suffixed names at 27 and 28 sit inside it in ordinal order.
        uRal(iC).sName = "2000"
        uRal(iC).iR = 216
        uRal(iC).iG = 118
        uRal(iC).iB = 43

        ' iC = 31
        iC = 31
        uRal(iC).sName = "2001"
        uRal(iC).iR = 186
        uRal(iC).iG = 85
        uRal(iC).iB = 59

        ' iC = 32
        iC = 32
        uRal(iC).sName = "2002"
        uRal(iC).iR = 191
        uRal(iC).iG = 71
        uRal(iC).iB = 59

        ' iC = 33
        iC = 33
        uRal(iC).sName = "2003"
        uRal(iC).iR = 240
        uRal(iC).iG = 127
        uRal(iC).iB = 65

        ' iC = 34
        iC = 34
        uRal(iC).sName = "2004"
        uRal(iC).iR = 224
        uRal(iC).iG = 93
        uRal(iC).iB = 49

        ' iC = 35
        iC = 35
        ' Worked range check: 255 and 0 are the extreme values used anywhere in the table.
        ' Dividing by 255 maps this entry to 1, about 0.075 and 0, and no entry in the table would
        ' map outside 0 to 1.
        uRal(iC).sName = "2005"
        uRal(iC).iR = 255
        uRal(iC).iG = 19
        uRal(iC).iB = 0

        ' iC = 36
        iC = 36
        uRal(iC).sName = "2007"
        uRal(iC).iR = 255
        uRal(iC).iG = 149
        uRal(iC).iB = 0

        ' iC = 37
        iC = 37
        uRal(iC).sName = "2008"
        uRal(iC).iR = 233
        uRal(iC).iG = 112
        uRal(iC).iB = 56

        ' iC = 38
        iC = 38
        uRal(iC).sName = "2009"
        uRal(iC).iR = 217
        uRal(iC).iG = 92
        uRal(iC).iB = 48

        ' iC = 39
        iC = 39
        uRal(iC).sName = "2010"
        uRal(iC).iR = 205
        uRal(iC).iG = 100
        uRal(iC).iB = 60

        ' iC = 40
        iC = 40
        uRal(iC).sName = "2011"
        uRal(iC).iR = 223
        uRal(iC).iG = 119
        uRal(iC).iB = 54

        ' iC = 41
        iC = 41
        uRal(iC).sName = "2012"
        uRal(iC).iR = 210
        uRal(iC).iG = 106
        uRal(iC).iB = 86

        ' iC = 42
        iC = 42
        uRal(iC).sName = "2013M"
        uRal(iC).iR = 150
        uRal(iC).iG = 71
        uRal(iC).iB = 38

        ' iC = 43
        iC = 43
        ' The 2xxx run ended at index 42 with "2013M", so a suffixed name can close a group. Under
        ' ordinal order "2013M" still sorts before "3000", because the first characters, '2' and
        ' '3', decide the comparison.
        uRal(iC).sName = "3000"
        uRal(iC).iR = 167
        uRal(iC).iG = 63
        uRal(iC).iB = 61

        ' iC = 44
        iC = 44
        uRal(iC).sName = "3001"
        uRal(iC).iR = 158
        uRal(iC).iG = 60
        uRal(iC).iB = 60

        ' iC = 45
        iC = 45
        uRal(iC).sName = "3002"
        uRal(iC).iR = 159
        uRal(iC).iG = 59
        uRal(iC).iB = 60

        ' iC = 46
        iC = 46
        uRal(iC).sName = "3003"
        uRal(iC).iR = 138
        uRal(iC).iG = 55
        uRal(iC).iB = 60

        ' iC = 47
        iC = 47
        uRal(iC).sName = "3004"
        uRal(iC).iR = 117
        uRal(iC).iG = 59
        uRal(iC).iB = 65

        ' iC = 48
        iC = 48
        uRal(iC).sName = "3005"
        uRal(iC).iR = 100
        uRal(iC).iG = 61
        uRal(iC).iB = 65

        ' iC = 49
        iC = 49
        uRal(iC).sName = "3007"
        uRal(iC).iR = 78
        uRal(iC).iG = 62
        uRal(iC).iB = 64

        ' iC = 50
        iC = 50
        uRal(iC).sName = "3009"
        uRal(iC).iR = 115
        uRal(iC).iG = 69
        uRal(iC).iB = 64

        ' iC = 51
        iC = 51
        uRal(iC).sName = "3011"
        uRal(iC).iR = 125
        uRal(iC).iG = 59
        uRal(iC).iB = 61

        ' iC = 52
        iC = 52
        uRal(iC).sName = "3012"
        uRal(iC).iR = 198
        uRal(iC).iG = 140
        uRal(iC).iB = 120

        ' iC = 53
        iC = 53
        uRal(iC).sName = "3013"
        uRal(iC).iR = 154
        uRal(iC).iG = 66
        uRal(iC).iB = 63

        ' iC = 54
        iC = 54
        uRal(iC).sName = "3014"
        uRal(iC).iR = 201
        uRal(iC).iG = 121
        uRal(iC).iB = 123

        ' iC = 55
        iC = 55
        uRal(iC).sName = "3015"
        uRal(iC).iR = 215
        uRal(iC).iG = 165
        uRal(iC).iB = 172

        ' iC = 56
        iC = 56
        uRal(iC).sName = "3016"
        uRal(iC).iR = 168
        uRal(iC).iG = 75
        uRal(iC).iB = 67

        ' iC = 57
        iC = 57
        uRal(iC).sName = "3017"
        uRal(iC).iR = 202
        uRal(iC).iG = 93
        uRal(iC).iB = 102

        ' iC = 58
        iC = 58
        uRal(iC).sName = "3018"
        uRal(iC).iR = 198
        uRal(iC).iG = 78
        uRal(iC).iB = 89

        ' iC = 59
        iC = 59
        uRal(iC).sName = "3020"
        uRal(iC).iR = 186
        uRal(iC).iG = 56
        uRal(iC).iB = 55

        ' iC = 60
        iC = 60
        uRal(iC).sName = "3022"
        uRal(iC).iR = 205
        uRal(iC).iG = 112
        uRal(iC).iB = 94

        ' iC = 61
        iC = 61
        uRal(iC).sName = "3024"
        uRal(iC).iR = 247
        uRal(iC).iG = 0
        uRal(iC).iB = 0

        ' iC = 62
        iC = 62
        ' "3024" at index 61 and this entry differ only in the first value, 247 against 255. A
        ' query of 251, 0, 0 measured by summed squared differences is at distance 16 from both
        ' entries. A search that replaces its best match only on a strictly smaller distance would
        ' keep index 61.
        uRal(iC).sName = "3026"
        uRal(iC).iR = 255
        uRal(iC).iG = 0
        uRal(iC).iB = 0

        ' iC = 63
        iC = 63
        uRal(iC).sName = "3027"
        uRal(iC).iR = 173
        uRal(iC).iG = 60
        uRal(iC).iB = 78

        ' iC = 64
        iC = 64
        uRal(iC).sName = "3028"
        uRal(iC).iR = 203
        uRal(iC).iG = 50
        uRal(iC).iB = 52

        ' iC = 65
        iC = 65
        uRal(iC).sName = "3031"
        uRal(iC).iR = 168
        uRal(iC).iG = 70
        uRal(iC).iB = 76

        ' iC = 66
        iC = 66
        ' Two suffixed names close the 3xxx run at indices 66 and 67. "3032M" sorts after "3031"
        ' because the fourth character, '2', is greater than '1', so the M plays no part in
        ' ordering here.
        uRal(iC).sName = "3032M"
        uRal(iC).iR = 121
        uRal(iC).iG = 25
        uRal(iC).iB = 37

        ' iC = 67
        iC = 67
        uRal(iC).sName = "3033M"
        uRal(iC).iR = 176
        uRal(iC).iG = 66
        uRal(iC).iB = 59

        ' iC = 68
        iC = 68
        ' Index 68 starts the 4xxx names. This is the shortest group apart from the 2xxx run:
        ' twelve entries, indices 68 to 79, ending with "4011M" and "4012M".
        uRal(iC).sName = "4001"
        uRal(iC).iR = 136
        uRal(iC).iG = 106
        uRal(iC).iB = 139

        ' iC = 69
        iC = 69
        uRal(iC).sName = "4002"
        uRal(iC).iR = 145
        uRal(iC).iG = 77
        uRal(iC).iB = 91

        ' iC = 70
        iC = 70
        uRal(iC).sName = "4003"
        uRal(iC).iR = 198
        uRal(iC).iG = 105
        uRal(iC).iB = 149

        ' iC = 71
        iC = 71
        uRal(iC).sName = "4004"
        uRal(iC).iR = 111
        uRal(iC).iG = 59
        uRal(iC).iB = 77

        ' iC = 72
        iC = 72
        uRal(iC).sName = "4005"
        uRal(iC).iR = 130
        uRal(iC).iG = 112
        uRal(iC).iB = 161

        ' iC = 73
        iC = 73
        uRal(iC).sName = "4006"
        uRal(iC).iR = 150
        uRal(iC).iG = 70
        uRal(iC).iB = 126

        ' iC = 74
        iC = 74
        uRal(iC).sName = "4007"
        uRal(iC).iR = 87
        uRal(iC).iG = 64
        uRal(iC).iB = 80

        ' iC = 75
        iC = 75
        uRal(iC).sName = "4008"
        uRal(iC).iR = 140
        uRal(iC).iG = 86
        uRal(iC).iB = 138

        ' iC = 76
        iC = 76
        uRal(iC).sName = "4009"
        uRal(iC).iR = 161
        uRal(iC).iG = 141
        uRal(iC).iB = 153

        ' iC = 77
        iC = 77
        uRal(iC).sName = "4010"
        uRal(iC).iR = 190
        uRal(iC).iG = 78
        uRal(iC).iB = 128

        ' iC = 78
        iC = 78
        uRal(iC).sName = "4011M"
        uRal(iC).iR = 131
        uRal(iC).iG = 102
        uRal(iC).iB = 149

        ' iC = 79
        iC = 79
        uRal(iC).sName = "4012M"
        uRal(iC).iR = 112
        uRal(iC).iG = 106
        uRal(iC).iB = 130

        ' iC = 80
        iC = 80
        ' Index 80 starts the 5xxx names, which run for 25 entries up to "5026M" at index 104.
        uRal(iC).sName = "5000"
        uRal(iC).iR = 68
        uRal(iC).iG = 92
        uRal(iC).iB = 121

        ' iC = 81
        iC = 81
        uRal(iC).sName = "5001"
        uRal(iC).iR = 48
        uRal(iC).iG = 87
        uRal(iC).iB = 110

        ' iC = 82
        iC = 82
        uRal(iC).sName = "5002"
        uRal(iC).iR = 57
        uRal(iC).iG = 75
        uRal(iC).iB = 133

        ' iC = 83
        iC = 83
        uRal(iC).sName = "5003"
        uRal(iC).iR = 56
        uRal(iC).iG = 72
        uRal(iC).iB = 98

        ' iC = 84
        iC = 84
        uRal(iC).sName = "5004"
        uRal(iC).iR = 59
        uRal(iC).iG = 63
        uRal(iC).iB = 69

        ' iC = 85
        iC = 85
        uRal(iC).sName = "5005"
        uRal(iC).iR = 33
        uRal(iC).iG = 94
        uRal(iC).iB = 143

        ' iC = 86
        iC = 86
        uRal(iC).sName = "5007"
        uRal(iC).iR = 75
        uRal(iC).iG = 113
        uRal(iC).iB = 146

        ' iC = 87
        iC = 87
        uRal(iC).sName = "5008"
        uRal(iC).iR = 66
        uRal(iC).iG = 76
        uRal(iC).iB = 85

        ' iC = 88
        iC = 88
        uRal(iC).sName = "5009"
        uRal(iC).iR = 53
        uRal(iC).iG = 102
        uRal(iC).iB = 126

        ' iC = 89
        iC = 89
        uRal(iC).sName = "5010"
        uRal(iC).iR = 32
        uRal(iC).iG = 90
        uRal(iC).iB = 133

        ' iC = 90
        iC = 90
        uRal(iC).sName = "5011"
        uRal(iC).iR = 56
        uRal(iC).iG = 67
        uRal(iC).iB = 80

        ' iC = 91
        iC = 91
        uRal(iC).sName = "5012"
        uRal(iC).iR = 59
        uRal(iC).iG = 142
        uRal(iC).iB = 187

        ' iC = 92
        iC = 92
        uRal(iC).sName = "5013"
        uRal(iC).iR = 59
        uRal(iC).iG = 70
        uRal(iC).iB = 97

        ' iC = 93
        iC = 93
        uRal(iC).sName = "5014"
        uRal(iC).iR = 108
        uRal(iC).iG = 131
        uRal(iC).iB = 156

        ' iC = 94
        iC = 94
        uRal(iC).sName = "5015"
        uRal(iC).iR = 34
        uRal(iC).iG = 128
        uRal(iC).iB = 178

        ' iC = 95
        iC = 95
        uRal(iC).sName = "5017"
        uRal(iC).iR = 22
        uRal(iC).iG = 102
        uRal(iC).iB = 147

        ' iC = 96
        iC = 96
        uRal(iC).sName = "5018"
        uRal(iC).iR = 50
        uRal(iC).iG = 145
        uRal(iC).iB = 145

        ' iC = 97
        iC = 97
        uRal(iC).sName = "5019"
        uRal(iC).iR = 40
        uRal(iC).iG = 103
        uRal(iC).iB = 140

        ' iC = 98
        iC = 98
        uRal(iC).sName = "5020"
        uRal(iC).iR = 37
        uRal(iC).iG = 82
        uRal(iC).iB = 90

        ' iC = 99
        iC = 99
        uRal(iC).sName = "5021"
        uRal(iC).iR = 15
        uRal(iC).iG = 124
        uRal(iC).iB = 125

        ' iC = 100
        iC = 100
        uRal(iC).sName = "5022"
        uRal(iC).iR = 67
        uRal(iC).iG = 67
        uRal(iC).iB = 103

        ' iC = 101
        iC = 101
        uRal(iC).sName = "5023"
        uRal(iC).iR = 86
        uRal(iC).iG = 115
        uRal(iC).iB = 148

        ' iC = 102
        iC = 102
        uRal(iC).sName = "5024"
        uRal(iC).iR = 108
        uRal(iC).iG = 151
        uRal(iC).iB = 175

        ' iC = 103
        iC = 103
        uRal(iC).sName = "5025M"
        uRal(iC).iR = 38
        uRal(iC).iG = 90
        uRal(iC).iB = 110

        ' iC = 104
        iC = 104
        uRal(iC).sName = "5026M"
        uRal(iC).iR = 25
        uRal(iC).iG = 38
        uRal(iC).iB = 82

        ' iC = 105
        iC = 105
        ' Index 105 starts the 6xxx names, which run for 36 entries up to "6038" at index 140.
        uRal(iC).sName = "6000"
        uRal(iC).iR = 73
        uRal(iC).iG = 125
        uRal(iC).iB = 106

        ' iC = 106
        iC = 106
        uRal(iC).sName = "6001"
        uRal(iC).iR = 65
        uRal(iC).iG = 113
        uRal(iC).iB = 71

        ' iC = 107
        iC = 107
        uRal(iC).sName = "6002"
        uRal(iC).iR = 66
        uRal(iC).iG = 102
        uRal(iC).iB = 64

        ' iC = 108
        iC = 108
        uRal(iC).sName = "6003"
        uRal(iC).iR = 89
        uRal(iC).iG = 94
        uRal(iC).iB = 76

        ' iC = 109
        iC = 109
        uRal(iC).sName = "6004"
        uRal(iC).iR = 47
        uRal(iC).iG = 84
        uRal(iC).iB = 83

        ' iC = 110
        iC = 110
        uRal(iC).sName = "6005"
        uRal(iC).iR = 49
        uRal(iC).iG = 82
        uRal(iC).iB = 71

        ' iC = 111
        iC = 111
        uRal(iC).sName = "6006"
        uRal(iC).iR = 76
        uRal(iC).iG = 77
        uRal(iC).iB = 71

        ' iC = 112
        iC = 112
        uRal(iC).sName = "6007"
        uRal(iC).iR = 66
        uRal(iC).iG = 73
        uRal(iC).iB = 64

        ' iC = 113
        iC = 113
        uRal(iC).sName = "6008"
        uRal(iC).iR = 69
        uRal(iC).iG = 70
        uRal(iC).iB = 64

        ' iC = 114
        iC = 114
        uRal(iC).sName = "6009"
        uRal(iC).iR = 60
        uRal(iC).iG = 73
        uRal(iC).iB = 65

        ' iC = 115
        iC = 115
        uRal(iC).sName = "6010"
        uRal(iC).iR = 80
        uRal(iC).iG = 116
        uRal(iC).iB = 69

        ' iC = 116
        iC = 116
        uRal(iC).sName = "6011"
        uRal(iC).iR = 111
        uRal(iC).iG = 132
        uRal(iC).iB = 102

        ' iC = 117
        iC = 117
        uRal(iC).sName = "6012"
        uRal(iC).iR = 66
        uRal(iC).iG = 76
        uRal(iC).iB = 75

        ' iC = 118
        iC = 118
        uRal(iC).sName = "6013"
        uRal(iC).iR = 126
        uRal(iC).iG = 124
        uRal(iC).iB = 99

        ' iC = 119
        iC = 119
        uRal(iC).sName = "6014"
        uRal(iC).iR = 81
        uRal(iC).iG = 79
        uRal(iC).iB = 70

        ' iC = 120
        iC = 120
        uRal(iC).sName = "6015"
        uRal(iC).iR = 72
        uRal(iC).iG = 74
        uRal(iC).iB = 70

        ' iC = 121
        iC = 121
        uRal(iC).sName = "6016"
        uRal(iC).iR = 22
        uRal(iC).iG = 114
        uRal(iC).iB = 88

        ' iC = 122
        iC = 122
        uRal(iC).sName = "6017"
        uRal(iC).iR = 93
        uRal(iC).iG = 134
        uRal(iC).iB = 77

        ' iC = 123
        iC = 123
        uRal(iC).sName = "6018"
        uRal(iC).iR = 96
        uRal(iC).iG = 159
        uRal(iC).iB = 71

        ' iC = 124
        iC = 124
        uRal(iC).sName = "6019"
        uRal(iC).iR = 184
        uRal(iC).iG = 210
        uRal(iC).iB = 176

        ' iC = 125
        iC = 125
        uRal(iC).sName = "6020"
        uRal(iC).iR = 73
        uRal(iC).iG = 84
        uRal(iC).iB = 72

        ' iC = 126
        iC = 126
        uRal(iC).sName = "6021"
        uRal(iC).iR = 140
        uRal(iC).iG = 159
        uRal(iC).iB = 128

        ' iC = 127
        iC = 127
        uRal(iC).sName = "6022"
        uRal(iC).iR = 74
        uRal(iC).iG = 71
        uRal(iC).iB = 62

        ' iC = 128
        iC = 128
        uRal(iC).sName = "6024"
        uRal(iC).iR = 34
        uRal(iC).iG = 139
        uRal(iC).iB = 94

        ' iC = 129
        iC = 129
        uRal(iC).sName = "6025"
        uRal(iC).iR = 98
        uRal(iC).iG = 117
        uRal(iC).iB = 75

        ' iC = 130
        iC = 130
        uRal(iC).sName = "6026"
        uRal(iC).iR = 14
        uRal(iC).iG = 105
        uRal(iC).iB = 90

        ' iC = 131
        iC = 131
        uRal(iC).sName = "6027"
        uRal(iC).iR = 130
        uRal(iC).iG = 190
        uRal(iC).iB = 186

        ' iC = 132
        iC = 132
        uRal(iC).sName = "6028"
        uRal(iC).iR = 65
        uRal(iC).iG = 95
        uRal(iC).iB = 82

        ' iC = 133
        iC = 133
        uRal(iC).sName = "6029"
        uRal(iC).iR = 4
        uRal(iC).iG = 119
        uRal(iC).iB = 75

        ' iC = 134
        iC = 134
        uRal(iC).sName = "6032"
        uRal(iC).iR = 49
        uRal(iC).iG = 134
        uRal(iC).iB = 92

        ' iC = 135
        iC = 135
        uRal(iC).sName = "6033"
        uRal(iC).iR = 84
        uRal(iC).iG = 141
        uRal(iC).iB = 134

        ' iC = 136
        iC = 136
        uRal(iC).sName = "6034"
        uRal(iC).iR = 129
        uRal(iC).iG = 177
        uRal(iC).iB = 177

        ' iC = 137
        iC = 137
        uRal(iC).sName = "6035M"
        uRal(iC).iR = 10
        uRal(iC).iG = 78
        uRal(iC).iB = 41

        ' iC = 138
        iC = 138
        uRal(iC).sName = "6036M"
        uRal(iC).iR = 8
        uRal(iC).iG = 92
        uRal(iC).iB = 78

        ' iC = 139
        iC = 139
        ' Zero appears as a value here and in the next entry. An unfilled slot also holds zeros,
        ' so a zero value alone cannot show whether Load_RALs has run; a Nothing sName can.
        uRal(iC).sName = "6037"
        uRal(iC).iR = 0
        uRal(iC).iG = 143
        uRal(iC).iB = 57

        ' iC = 140
        iC = 140
        uRal(iC).sName = "6038"
        uRal(iC).iR = 0
        uRal(iC).iG = 187
        uRal(iC).iB = 45

        ' iC = 141
        iC = 141
        ' Index 141 starts the 7xxx names, the largest group, with 38 entries running to "7048M"
        ' at index 178.
        uRal(iC).sName = "7000"
        uRal(iC).iR = 129
        uRal(iC).iG = 142
        uRal(iC).iB = 149

        ' iC = 142
        iC = 142
        uRal(iC).sName = "7001"
        uRal(iC).iR = 147
        uRal(iC).iG = 156
        uRal(iC).iB = 163

        ' iC = 143
        iC = 143
        uRal(iC).sName = "7002"
        uRal(iC).iR = 134
        uRal(iC).iG = 129
        uRal(iC).iB = 111

        ' iC = 144
        iC = 144
        uRal(iC).sName = "7003"
        uRal(iC).iR = 125
        uRal(iC).iG = 124
        uRal(iC).iB = 112

        ' iC = 145
        iC = 145
        uRal(iC).sName = "7004"
        uRal(iC).iR = 158
        uRal(iC).iG = 160
        uRal(iC).iB = 162

        ' iC = 146
        iC = 146
        uRal(iC).sName = "7005"
        uRal(iC).iR = 114
        uRal(iC).iG = 120
        uRal(iC).iB = 117

        ' iC = 147
        iC = 147
        uRal(iC).sName = "7006"
        uRal(iC).iR = 121
        uRal(iC).iG = 113
        uRal(iC).iB = 102

        ' iC = 148
        iC = 148
        uRal(iC).sName = "7008"
        uRal(iC).iR = 120
        uRal(iC).iG = 106
        uRal(iC).iB = 78

        ' iC = 149
        iC = 149
        uRal(iC).sName = "7009"
        uRal(iC).iR = 98
        uRal(iC).iG = 102
        uRal(iC).iB = 95

        ' iC = 150
        iC = 150
        uRal(iC).sName = "7010"
        uRal(iC).iR = 96
        uRal(iC).iG = 101
        uRal(iC).iB = 98

        ' iC = 151
        iC = 151
        uRal(iC).sName = "7011"
        uRal(iC).iR = 90
        uRal(iC).iG = 98
        uRal(iC).iB = 102

        ' iC = 152
        iC = 152
        uRal(iC).sName = "7012"
        uRal(iC).iR = 97
        uRal(iC).iG = 105
        uRal(iC).iB = 108

        ' iC = 153
        iC = 153
        uRal(iC).sName = "7013"
        uRal(iC).iR = 95
        uRal(iC).iG = 91
        uRal(iC).iB = 82

        ' iC = 154
        iC = 154
        uRal(iC).sName = "7015"
        uRal(iC).iR = 91
        uRal(iC).iG = 95
        uRal(iC).iB = 100

        ' iC = 155
        iC = 155
        uRal(iC).sName = "7016"
        uRal(iC).iR = 74
        uRal(iC).iG = 80
        uRal(iC).iB = 84

        ' iC = 156
        iC = 156
        ' Another gap between index and name: index 155 is "7016" and this slot, 156, is "7021",
        ' because names 7017 to 7020 have no entry.
        uRal(iC).sName = "7021"
        uRal(iC).iR = 70
        uRal(iC).iG = 72
        uRal(iC).iB = 74

        ' iC = 157
        iC = 157
        uRal(iC).sName = "7022"
        uRal(iC).iR = 88
        uRal(iC).iG = 88
        uRal(iC).iB = 85

        ' iC = 158
        iC = 158
        uRal(iC).sName = "7023"
        uRal(iC).iR = 132
        uRal(iC).iG = 133
        uRal(iC).iB = 124

        ' iC = 159
        iC = 159
        uRal(iC).sName = "7024"
        uRal(iC).iR = 83
        uRal(iC).iG = 86
        uRal(iC).iB = 91

        ' iC = 160
        iC = 160
        uRal(iC).sName = "7026"
        uRal(iC).iR = 74
        uRal(iC).iG = 83
        uRal(iC).iB = 85

        ' iC = 161
        iC = 161
        uRal(iC).sName = "7030"
        uRal(iC).iR = 149
        uRal(iC).iG = 148
        uRal(iC).iB = 139

        ' iC = 162
        iC = 162
        uRal(iC).sName = "7031"
        uRal(iC).iR = 103
        uRal(iC).iG = 115
        uRal(iC).iB = 120

        ' iC = 163
        iC = 163
        uRal(iC).sName = "7032"
        uRal(iC).iR = 182
        uRal(iC).iG = 181
        uRal(iC).iB = 166

        ' iC = 164
        iC = 164
        uRal(iC).sName = "7033"
        uRal(iC).iR = 133
        uRal(iC).iG = 138
        uRal(iC).iB = 126

        ' iC = 165
        iC = 165
        uRal(iC).sName = "7034"
        uRal(iC).iR = 149
        uRal(iC).iG = 143
        uRal(iC).iB = 121

        ' iC = 166
        iC = 166
        uRal(iC).sName = "7035"
        uRal(iC).iR = 199
        uRal(iC).iG = 203
        uRal(iC).iB = 201

        ' iC = 167
        iC = 167
        uRal(iC).sName = "7036"
        uRal(iC).iR = 155
        uRal(iC).iG = 154
        uRal(iC).iB = 153

        ' iC = 168
        iC = 168
        uRal(iC).sName = "7037"
        uRal(iC).iR = 131
        uRal(iC).iG = 132
        uRal(iC).iB = 133

        ' iC = 169
        iC = 169
        uRal(iC).sName = "7038"
        uRal(iC).iR = 177
        uRal(iC).iG = 180
        uRal(iC).iB = 174

        ' iC = 170
        iC = 170
        uRal(iC).sName = "7039"
        uRal(iC).iR = 114
        uRal(iC).iG = 113
        uRal(iC).iB = 107

        ' iC = 171
        iC = 171
        uRal(iC).sName = "7040"
        uRal(iC).iR = 157
        uRal(iC).iG = 163
        uRal(iC).iB = 168

        ' iC = 172
        iC = 172
        uRal(iC).sName = "7042"
        uRal(iC).iR = 146
        uRal(iC).iG = 152
        uRal(iC).iB = 152

        ' iC = 173
        iC = 173
        uRal(iC).sName = "7043"
        uRal(iC).iR = 91
        uRal(iC).iG = 95
        uRal(iC).iB = 95

        ' iC = 174
        iC = 174
        uRal(iC).sName = "7044"
        uRal(iC).iR = 185
        uRal(iC).iG = 184
        uRal(iC).iB = 175

        ' iC = 175
        iC = 175
        uRal(iC).sName = "7045"
        uRal(iC).iR = 147
        uRal(iC).iG = 152
        uRal(iC).iB = 156

        ' iC = 176
        iC = 176
        uRal(iC).sName = "7046"
        uRal(iC).iR = 131
        uRal(iC).iG = 139
        uRal(iC).iB = 144

        ' iC = 177
        iC = 177
        uRal(iC).sName = "7047"
        uRal(iC).iR = 201
        uRal(iC).iG = 203
        uRal(iC).iB = 203

        ' iC = 178
        iC = 178
        uRal(iC).sName = "7048M"
        uRal(iC).iR = 133
        uRal(iC).iG = 130
        uRal(iC).iB = 116

        ' iC = 179
        iC = 179
        ' Index 179 starts the 8xxx names, which run for 20 entries up to "8029M" at index 198.
        uRal(iC).sName = "8000"
        uRal(iC).iR = 139
        uRal(iC).iG = 113
        uRal(iC).iB = 77

        ' iC = 180
        iC = 180
        uRal(iC).sName = "8001"
        uRal(iC).iR = 158
        uRal(iC).iG = 108
        uRal(iC).iB = 67

        ' iC = 181
        iC = 181
        uRal(iC).sName = "8002"
        uRal(iC).iR = 125
        uRal(iC).iG = 89
        uRal(iC).iB = 78

        ' iC = 182
        iC = 182
        uRal(iC).sName = "8003"
        uRal(iC).iR = 133
        uRal(iC).iG = 90
        uRal(iC).iB = 64

        ' iC = 183
        iC = 183
        uRal(iC).sName = "8004"
        uRal(iC).iR = 144
        uRal(iC).iG = 87
        uRal(iC).iB = 71

        ' iC = 184
        iC = 184
        uRal(iC).sName = "8007"
        uRal(iC).iR = 117
        uRal(iC).iG = 82
        uRal(iC).iB = 64

        ' iC = 185
        iC = 185
        uRal(iC).sName = "8008"
        uRal(iC).iR = 119
        uRal(iC).iG = 90
        uRal(iC).iB = 65

        ' iC = 186
        iC = 186
        uRal(iC).sName = "8011"
        uRal(iC).iR = 99
        uRal(iC).iG = 74
        uRal(iC).iB = 63

        ' iC = 187
        iC = 187
        uRal(iC).sName = "8012"
        uRal(iC).iR = 109
        uRal(iC).iG = 69
        uRal(iC).iB = 65

        ' iC = 188
        iC = 188
        uRal(iC).sName = "8014"
        uRal(iC).iR = 86
        uRal(iC).iG = 72
        uRal(iC).iB = 63

        ' iC = 189
        iC = 189
        uRal(iC).sName = "8015"
        uRal(iC).iR = 103
        uRal(iC).iG = 68
        uRal(iC).iB = 64

        ' iC = 190
        iC = 190
        uRal(iC).sName = "8016"
        uRal(iC).iR = 91
        uRal(iC).iG = 68
        uRal(iC).iB = 62

        ' iC = 191
        iC = 191
        uRal(iC).sName = "8017"
        uRal(iC).iR = 82
        uRal(iC).iG = 69
        uRal(iC).iB = 66

        ' iC = 192
        iC = 192
        uRal(iC).sName = "8019"
        uRal(iC).iR = 76
        uRal(iC).iG = 72
        uRal(iC).iB = 72

        ' iC = 193
        iC = 193
        uRal(iC).sName = "8022"
        uRal(iC).iR = 60
        uRal(iC).iG = 59
        uRal(iC).iB = 58

        ' iC = 194
        iC = 194
        uRal(iC).sName = "8023"
        uRal(iC).iR = 165
        uRal(iC).iG = 99
        uRal(iC).iB = 66

        ' iC = 195
        iC = 195
        uRal(iC).sName = "8024"
        uRal(iC).iR = 125
        uRal(iC).iG = 92
        uRal(iC).iB = 74

        ' iC = 196
        iC = 196
        uRal(iC).sName = "8025"
        uRal(iC).iR = 121
        uRal(iC).iG = 98
        uRal(iC).iB = 84

        ' iC = 197
        iC = 197
        uRal(iC).sName = "8028"
        uRal(iC).iR = 92
        uRal(iC).iG = 76
        uRal(iC).iB = 66

        ' iC = 198
        iC = 198
        uRal(iC).sName = "8029M"
        uRal(iC).iR = 126
        uRal(iC).iG = 63
        uRal(iC).iB = 39

        ' iC = 199
        iC = 199
        ' Index 199 starts the final group, the 9xxx names, with 14 entries. It mixes plain and
        ' suffixed names, and "9006M" and "9007M" sort before "9010" because the fourth character
        ' '6' or '7' is lower than '1' only after '0' matches... actually the third character, '0'
        ' against '1', already orders them first.
        uRal(iC).sName = "9001"
        uRal(iC).iR = 233
        uRal(iC).iG = 227
        uRal(iC).iB = 215

        ' iC = 200
        iC = 200
        uRal(iC).sName = "9002"
        uRal(iC).iR = 214
        uRal(iC).iG = 216
        uRal(iC).iB = 208

        ' iC = 201
        iC = 201
        uRal(iC).sName = "9003"
        uRal(iC).iR = 235
        uRal(iC).iG = 238
        uRal(iC).iB = 236

        ' iC = 202
        iC = 202
        uRal(iC).sName = "9004"
        uRal(iC).iR = 65
        uRal(iC).iG = 68
        uRal(iC).iB = 70

        ' iC = 203
        iC = 203
        uRal(iC).sName = "9005"
        uRal(iC).iR = 59
        uRal(iC).iG = 61
        uRal(iC).iB = 61

        ' iC = 204
        iC = 204
        ' The suffixed names at indices 204 and 205 sit between "9005" and "9010". Any search that
        ' stops early on finding a name greater than the target depends on this ordinal placement.
        uRal(iC).sName = "9006M"
        uRal(iC).iR = 162
        uRal(iC).iG = 166
        uRal(iC).iB = 164

        ' iC = 205
        iC = 205
        uRal(iC).sName = "9007M"
        uRal(iC).iR = 142
        uRal(iC).iG = 142
        uRal(iC).iB = 139

        ' iC = 206
        iC = 206
        uRal(iC).sName = "9010"
        uRal(iC).iR = 240
        uRal(iC).iG = 239
        uRal(iC).iB = 232

        ' iC = 207
        iC = 207
        uRal(iC).sName = "9011"
        uRal(iC).iR = 61
        uRal(iC).iG = 63
        uRal(iC).iB = 65

        ' iC = 208
        iC = 208
        uRal(iC).sName = "9016"
        uRal(iC).iR = 238
        uRal(iC).iG = 241
        uRal(iC).iB = 237

        ' iC = 209
        iC = 209
        uRal(iC).sName = "9017"
        uRal(iC).iR = 63
        uRal(iC).iG = 64
        uRal(iC).iB = 63

        ' iC = 210
        iC = 210
        uRal(iC).sName = "9018"
        uRal(iC).iR = 201
        uRal(iC).iG = 207
        uRal(iC).iB = 202

        ' iC = 211
        iC = 211
        uRal(iC).sName = "9022M"
        uRal(iC).iR = 157
        uRal(iC).iG = 159
        uRal(iC).iB = 159

        ' iC = 212
        iC = 212
        ' Last write: index 212 equals the upper bound declared for uRal. Once this runs, every
        ' slot from 0 to 212 has a non-Nothing name and the values listed in these blocks.
        uRal(iC).sName = "9023M"
        uRal(iC).iR = 135
        uRal(iC).iG = 137
        uRal(iC).iB = 139
    End Sub
End Module
