' Fills the shared two-dimensional array SFM_BITMAP with a fixed table of 288 rows by 3 columns,
' written as 96 triples of consecutive rows, each tagged in its header comment with a digit from 1
' to 8 and a letter from A to M (no I). Nothing is read or computed at run time, so code that
' reads SFM_BITMAP needs ビットマップ変換 to have run first to find these values. In every triple, column
' 0 holds 1, 2 and 4 in order, and column 2 is nonzero only in the middle row. Columns 1 and 2
' come from one base per triple, so that every integer from 0 to 383 appears exactly once among
' column 1 of all rows and column 2 of the middle rows.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes all 864 cells of rows 0 to 287 and columns 0 to 2 with literal assignments, so
    ''' SFM_BITMAP must already be allocated with at least those bounds. Otherwise the first
    ''' out-of-range write throws IndexOutOfRangeException, or NullReferenceException if the array
    ''' is Nothing, and the rows before it stay written. Each triple starts at row 3*(8*L + d - 1),
    ''' where d is the digit and L is the letter's position in A B C D E F G H J K L M counted from
    ''' 0. Every cell is assigned, including the zeros, so calling it again restores the same table
    ''' over any values written since.
    ''' </summary>
    Public Sub ビットマップ変換()
        'ビットマップ(0バイト目)',ビットマップ(1)',ビットマップ(2)' ;1A,2
        SFM_BITMAP(0, 0) = 1
        ' This is the triple's base value, which by the tag is (d-1)*48 + 22 - 2*L. For 1A, d=1
        ' and L=0, giving 0 + 22 - 0 = 22. The middle and last rows of the triple are derived from
        ' this same base.
        SFM_BITMAP(0, 1) = 22
        ' Column 2 of the first row of a triple is always written as 0, explicitly rather than
        ' left over from earlier contents.
        SFM_BITMAP(0, 2) = 0
        ' The middle row carries 2 in column 0, between the 1 of the first row and the 4 of the
        ' last. This 1, 2, 4 order repeats unchanged in all 96 triples.
        SFM_BITMAP(1, 0) = 2
        ' Column 1 of the middle row is base + 1, here 22 + 1 = 23, so the first two rows of a
        ' triple hold an even number and the odd number just above it.
        SFM_BITMAP(1, 1) = 23
        ' The only nonzero column 2 entry of the triple, base + 24, here 22 + 24 = 46. Because the
        ' largest base within a digit is 22, this value is never below 24, so a nonzero column 2
        ' always lands in the upper half of the digit's 48-value range.
        SFM_BITMAP(1, 2) = 46
        ' The last row of the triple carries 4 in column 0.
        SFM_BITMAP(2, 0) = 4
        ' Column 1 of the last row is base + 25, here 47, one above the middle row's column 2
        ' value. Each triple therefore owns base, base + 1, base + 24 and base + 25, and no other
        ' triple repeats any of them.
        SFM_BITMAP(2, 1) = 47
        ' Column 2 is 0 again, the same as in the first row, which leaves the middle row as the
        ' only row of the triple with a nonzero column 2.
        SFM_BITMAP(2, 2) = 0
        'ビットマップ(3)',ビットマップ(4)',ビットマップ(5)' ;2A,2
        SFM_BITMAP(3, 0) = 1
        ' Moving to the next digit with the same letter adds 48 to the base: 2A gives (2-1)*48 +
        ' 22 = 70, against 22 for 1A. Each digit's triples therefore stay inside their own block
        ' of 48 values, 48 to 95 for digit 2.
        SFM_BITMAP(3, 1) = 70
        SFM_BITMAP(3, 2) = 0
        SFM_BITMAP(4, 0) = 2
        SFM_BITMAP(4, 1) = 71
        ' Worked check for 2A: base 70, so the middle row's column 2 is 70 + 24 = 94 and the last
        ' row's column 1 is 70 + 25 = 95, the top of digit 2's block.
        SFM_BITMAP(4, 2) = 94
        SFM_BITMAP(5, 0) = 4
        SFM_BITMAP(5, 1) = 95
        SFM_BITMAP(5, 2) = 0
        'ビットマップ(6)',ビットマップ(7)',ビットマップ(8)' ;3A,2
        SFM_BITMAP(6, 0) = 1
        SFM_BITMAP(6, 1) = 118
        SFM_BITMAP(6, 2) = 0
        SFM_BITMAP(7, 0) = 2
        SFM_BITMAP(7, 1) = 119
        SFM_BITMAP(7, 2) = 142
        SFM_BITMAP(8, 0) = 4
        SFM_BITMAP(8, 1) = 143
        SFM_BITMAP(8, 2) = 0
        'ビットマップ(9)',ビットマップ(10)',ビットマップ(11)' ;4A,2
        SFM_BITMAP(9, 0) = 1
        SFM_BITMAP(9, 1) = 166
        SFM_BITMAP(9, 2) = 0
        SFM_BITMAP(10, 0) = 2
        SFM_BITMAP(10, 1) = 167
        SFM_BITMAP(10, 2) = 190
        SFM_BITMAP(11, 0) = 4
        SFM_BITMAP(11, 1) = 191
        SFM_BITMAP(11, 2) = 0
        'ビットマップ(12)',ビットマップ(13)',ビットマップ(14)' ;5A,2
        SFM_BITMAP(12, 0) = 1
        SFM_BITMAP(12, 1) = 214
        SFM_BITMAP(12, 2) = 0
        SFM_BITMAP(13, 0) = 2
        SFM_BITMAP(13, 1) = 215
        SFM_BITMAP(13, 2) = 238
        SFM_BITMAP(14, 0) = 4
        SFM_BITMAP(14, 1) = 239
        SFM_BITMAP(14, 2) = 0
        'ビットマップ(15)',ビットマップ(16)',ビットマップ(17)' ;6A,2
        SFM_BITMAP(15, 0) = 1
        SFM_BITMAP(15, 1) = 262
        SFM_BITMAP(15, 2) = 0
        SFM_BITMAP(16, 0) = 2
        SFM_BITMAP(16, 1) = 263
        SFM_BITMAP(16, 2) = 286
        SFM_BITMAP(17, 0) = 4
        SFM_BITMAP(17, 1) = 287
        SFM_BITMAP(17, 2) = 0
        'ビットマップ(18)',ビットマップ(19)',ビットマップ(20)' ;7A,2
        SFM_BITMAP(18, 0) = 1
        SFM_BITMAP(18, 1) = 310
        SFM_BITMAP(18, 2) = 0
        SFM_BITMAP(19, 0) = 2
        SFM_BITMAP(19, 1) = 311
        SFM_BITMAP(19, 2) = 334
        SFM_BITMAP(20, 0) = 4
        SFM_BITMAP(20, 1) = 335
        SFM_BITMAP(20, 2) = 0
        'ビットマップ(21)',ビットマップ(22)',ビットマップ(23)' ;8A,2
        SFM_BITMAP(21, 0) = 1
        ' 8A, row 21 = 3*(8*0 + 7). Its base 7*48 + 22 = 358 is the largest base in the table.
        ' This closes the eight A triples, which fill rows 0 to 23.
        SFM_BITMAP(21, 1) = 358
        SFM_BITMAP(21, 2) = 0
        SFM_BITMAP(22, 0) = 2
        SFM_BITMAP(22, 1) = 359
        SFM_BITMAP(22, 2) = 382
        SFM_BITMAP(23, 0) = 4
        ' 358 + 25 = 383 is the highest value anywhere in the table. It sits here in row 23, not
        ' in the final rows, because the base shrinks as the letter advances.
        SFM_BITMAP(23, 1) = 383
        SFM_BITMAP(23, 2) = 0
        'ビットマップ(24)',ビットマップ(25)',ビットマップ(26)' ;1B,2
        SFM_BITMAP(24, 0) = 1
        ' 1B starts the second letter at row 24 = 3*(8*1 + 0). Its base 22 - 2 = 20 puts its four
        ' values 20, 21, 44 and 45 just below those of 1A, which are 22, 23, 46 and 47.
        SFM_BITMAP(24, 1) = 20
        SFM_BITMAP(24, 2) = 0
        SFM_BITMAP(25, 0) = 2
        SFM_BITMAP(25, 1) = 21
        ' 20 + 24 = 44, which stays clear of the 46 that 1A uses because the bases differ by 2.
        SFM_BITMAP(25, 2) = 44
        SFM_BITMAP(26, 0) = 4
        SFM_BITMAP(26, 1) = 45
        SFM_BITMAP(26, 2) = 0
        'ビットマップ(27)',ビットマップ(28)',ビットマップ(29)' ;2B,2
        SFM_BITMAP(27, 0) = 1
        SFM_BITMAP(27, 1) = 68
        SFM_BITMAP(27, 2) = 0
        SFM_BITMAP(28, 0) = 2
        SFM_BITMAP(28, 1) = 69
        SFM_BITMAP(28, 2) = 92
        SFM_BITMAP(29, 0) = 4
        SFM_BITMAP(29, 1) = 93
        SFM_BITMAP(29, 2) = 0
        'ビットマップ(30)',ビットマップ(31)',ビットマップ(32)' ;3B,2
        SFM_BITMAP(30, 0) = 1
        SFM_BITMAP(30, 1) = 116
        SFM_BITMAP(30, 2) = 0
        SFM_BITMAP(31, 0) = 2
        SFM_BITMAP(31, 1) = 117
        SFM_BITMAP(31, 2) = 140
        SFM_BITMAP(32, 0) = 4
        SFM_BITMAP(32, 1) = 141
        SFM_BITMAP(32, 2) = 0
        'ビットマップ(33)',ビットマップ(34)',ビットマップ(35)' ;4B,2
        SFM_BITMAP(33, 0) = 1
        SFM_BITMAP(33, 1) = 164
        SFM_BITMAP(33, 2) = 0
        SFM_BITMAP(34, 0) = 2
        SFM_BITMAP(34, 1) = 165
        SFM_BITMAP(34, 2) = 188
        SFM_BITMAP(35, 0) = 4
        SFM_BITMAP(35, 1) = 189
        SFM_BITMAP(35, 2) = 0
        'ビットマップ(36)',ビットマップ(37)',ビットマップ(38)' ;5B,2
        SFM_BITMAP(36, 0) = 1
        SFM_BITMAP(36, 1) = 212
        SFM_BITMAP(36, 2) = 0
        SFM_BITMAP(37, 0) = 2
        SFM_BITMAP(37, 1) = 213
        SFM_BITMAP(37, 2) = 236
        SFM_BITMAP(38, 0) = 4
        SFM_BITMAP(38, 1) = 237
        SFM_BITMAP(38, 2) = 0
        'ビットマップ(39)',ビットマップ(40)',ビットマップ(41)' ;6B,2
        SFM_BITMAP(39, 0) = 1
        SFM_BITMAP(39, 1) = 260
        SFM_BITMAP(39, 2) = 0
        SFM_BITMAP(40, 0) = 2
        SFM_BITMAP(40, 1) = 261
        SFM_BITMAP(40, 2) = 284
        SFM_BITMAP(41, 0) = 4
        SFM_BITMAP(41, 1) = 285
        SFM_BITMAP(41, 2) = 0
        'ビットマップ(42)',ビットマップ(43)',ビットマップ(44)' ;7B,2
        SFM_BITMAP(42, 0) = 1
        SFM_BITMAP(42, 1) = 308
        SFM_BITMAP(42, 2) = 0
        SFM_BITMAP(43, 0) = 2
        SFM_BITMAP(43, 1) = 309
        SFM_BITMAP(43, 2) = 332
        SFM_BITMAP(44, 0) = 4
        SFM_BITMAP(44, 1) = 333
        SFM_BITMAP(44, 2) = 0
        'ビットマップ(45)',ビットマップ(46)',ビットマップ(47)' ;8B,2
        SFM_BITMAP(45, 0) = 1
        SFM_BITMAP(45, 1) = 356
        SFM_BITMAP(45, 2) = 0
        SFM_BITMAP(46, 0) = 2
        SFM_BITMAP(46, 1) = 357
        SFM_BITMAP(46, 2) = 380
        SFM_BITMAP(47, 0) = 4
        SFM_BITMAP(47, 1) = 381
        SFM_BITMAP(47, 2) = 0
        'ビットマップ(48)',ビットマップ(49)',ビットマップ(50)' ;1C,2
        SFM_BITMAP(48, 0) = 1
        ' 1C, row 48 = 3*(8*2 + 0), base 22 - 2*2 = 18. The same minus-2 step per letter holds for
        ' every digit, so 2C is 18 + 48 = 66.
        SFM_BITMAP(48, 1) = 18
        SFM_BITMAP(48, 2) = 0
        SFM_BITMAP(49, 0) = 2
        SFM_BITMAP(49, 1) = 19
        SFM_BITMAP(49, 2) = 42
        SFM_BITMAP(50, 0) = 4
        SFM_BITMAP(50, 1) = 43
        SFM_BITMAP(50, 2) = 0
        'ビットマップ(51)',ビットマップ(52)',ビットマップ(53)' ;2C,2
        SFM_BITMAP(51, 0) = 1
        SFM_BITMAP(51, 1) = 66
        SFM_BITMAP(51, 2) = 0
        SFM_BITMAP(52, 0) = 2
        SFM_BITMAP(52, 1) = 67
        SFM_BITMAP(52, 2) = 90
        SFM_BITMAP(53, 0) = 4
        SFM_BITMAP(53, 1) = 91
        SFM_BITMAP(53, 2) = 0
        'ビットマップ(54)',ビットマップ(55)',ビットマップ(56)' ;3C,2
        SFM_BITMAP(54, 0) = 1
        SFM_BITMAP(54, 1) = 114
        SFM_BITMAP(54, 2) = 0
        SFM_BITMAP(55, 0) = 2
        SFM_BITMAP(55, 1) = 115
        SFM_BITMAP(55, 2) = 138
        SFM_BITMAP(56, 0) = 4
        SFM_BITMAP(56, 1) = 139
        SFM_BITMAP(56, 2) = 0
        'ビットマップ(57)',ビットマップ(58)',ビットマップ(59)' ;4C,2
        SFM_BITMAP(57, 0) = 1
        SFM_BITMAP(57, 1) = 162
        SFM_BITMAP(57, 2) = 0
        SFM_BITMAP(58, 0) = 2
        SFM_BITMAP(58, 1) = 163
        SFM_BITMAP(58, 2) = 186
        SFM_BITMAP(59, 0) = 4
        SFM_BITMAP(59, 1) = 187
        SFM_BITMAP(59, 2) = 0
        'ビットマップ(60)',ビットマップ(61)',ビットマップ(62)' ;5C,2
        SFM_BITMAP(60, 0) = 1
        ' 5C worked through the formula: L=2 and d=5 give row 3*(16 + 4) = 60 and base 4*48 + 22 -
        ' 4 = 210. The middle row then gets 211 and 234, and the last row 235.
        SFM_BITMAP(60, 1) = 210
        SFM_BITMAP(60, 2) = 0
        SFM_BITMAP(61, 0) = 2
        SFM_BITMAP(61, 1) = 211
        SFM_BITMAP(61, 2) = 234
        SFM_BITMAP(62, 0) = 4
        SFM_BITMAP(62, 1) = 235
        SFM_BITMAP(62, 2) = 0
        'ビットマップ(63)',ビットマップ(64)',ビットマップ(65)' ;6C,2
        SFM_BITMAP(63, 0) = 1
        SFM_BITMAP(63, 1) = 258
        SFM_BITMAP(63, 2) = 0
        SFM_BITMAP(64, 0) = 2
        SFM_BITMAP(64, 1) = 259
        SFM_BITMAP(64, 2) = 282
        SFM_BITMAP(65, 0) = 4
        SFM_BITMAP(65, 1) = 283
        SFM_BITMAP(65, 2) = 0
        'ビットマップ(66)',ビットマップ(67)',ビットマップ(68)' ;7C,2
        SFM_BITMAP(66, 0) = 1
        SFM_BITMAP(66, 1) = 306
        SFM_BITMAP(66, 2) = 0
        SFM_BITMAP(67, 0) = 2
        SFM_BITMAP(67, 1) = 307
        SFM_BITMAP(67, 2) = 330
        SFM_BITMAP(68, 0) = 4
        SFM_BITMAP(68, 1) = 331
        SFM_BITMAP(68, 2) = 0
        'ビットマップ(69)',ビットマップ(70)',ビットマップ(71)' ;8C,2
        SFM_BITMAP(69, 0) = 1
        SFM_BITMAP(69, 1) = 354
        SFM_BITMAP(69, 2) = 0
        SFM_BITMAP(70, 0) = 2
        SFM_BITMAP(70, 1) = 355
        SFM_BITMAP(70, 2) = 378
        SFM_BITMAP(71, 0) = 4
        SFM_BITMAP(71, 1) = 379
        SFM_BITMAP(71, 2) = 0
        'ビットマップ(72)',ビットマップ(73)',ビットマップ(74)' ;1D,2
        SFM_BITMAP(72, 0) = 1
        ' 1D, row 72, base 16. Four letters in, digit 1 has used 22/23, 20/21, 18/19 and 16/17 in
        ' the lower half of its 0-to-47 block.
        SFM_BITMAP(72, 1) = 16
        SFM_BITMAP(72, 2) = 0
        SFM_BITMAP(73, 0) = 2
        SFM_BITMAP(73, 1) = 17
        SFM_BITMAP(73, 2) = 40
        SFM_BITMAP(74, 0) = 4
        SFM_BITMAP(74, 1) = 41
        SFM_BITMAP(74, 2) = 0
        'ビットマップ(75)',ビットマップ(76)',ビットマップ(77)' ;2D,2
        SFM_BITMAP(75, 0) = 1
        SFM_BITMAP(75, 1) = 64
        SFM_BITMAP(75, 2) = 0
        SFM_BITMAP(76, 0) = 2
        SFM_BITMAP(76, 1) = 65
        SFM_BITMAP(76, 2) = 88
        SFM_BITMAP(77, 0) = 4
        SFM_BITMAP(77, 1) = 89
        SFM_BITMAP(77, 2) = 0
        'ビットマップ(78)',ビットマップ(79)',ビットマップ(80)' ;3D,2
        SFM_BITMAP(78, 0) = 1
        SFM_BITMAP(78, 1) = 112
        SFM_BITMAP(78, 2) = 0
        SFM_BITMAP(79, 0) = 2
        SFM_BITMAP(79, 1) = 113
        SFM_BITMAP(79, 2) = 136
        SFM_BITMAP(80, 0) = 4
        SFM_BITMAP(80, 1) = 137
        SFM_BITMAP(80, 2) = 0
        'ビットマップ(81)',ビットマップ(82)',ビットマップ(83)' ;4D,2
        SFM_BITMAP(81, 0) = 1
        SFM_BITMAP(81, 1) = 160
        SFM_BITMAP(81, 2) = 0
        SFM_BITMAP(82, 0) = 2
        SFM_BITMAP(82, 1) = 161
        SFM_BITMAP(82, 2) = 184
        SFM_BITMAP(83, 0) = 4
        SFM_BITMAP(83, 1) = 185
        SFM_BITMAP(83, 2) = 0
        'ビットマップ(84)',ビットマップ(85)',ビットマップ(86)' ;5D,2
        SFM_BITMAP(84, 0) = 1
        SFM_BITMAP(84, 1) = 208
        SFM_BITMAP(84, 2) = 0
        SFM_BITMAP(85, 0) = 2
        SFM_BITMAP(85, 1) = 209
        SFM_BITMAP(85, 2) = 232
        SFM_BITMAP(86, 0) = 4
        SFM_BITMAP(86, 1) = 233
        SFM_BITMAP(86, 2) = 0
        'ビットマップ(87)',ビットマップ(88)',ビットマップ(89)' ;6D,2
        SFM_BITMAP(87, 0) = 1
        SFM_BITMAP(87, 1) = 256
        SFM_BITMAP(87, 2) = 0
        SFM_BITMAP(88, 0) = 2
        SFM_BITMAP(88, 1) = 257
        SFM_BITMAP(88, 2) = 280
        SFM_BITMAP(89, 0) = 4
        SFM_BITMAP(89, 1) = 281
        SFM_BITMAP(89, 2) = 0
        'ビットマップ(90)',ビットマップ(91)',ビットマップ(92)' ;7D,2
        SFM_BITMAP(90, 0) = 1
        SFM_BITMAP(90, 1) = 304
        SFM_BITMAP(90, 2) = 0
        SFM_BITMAP(91, 0) = 2
        SFM_BITMAP(91, 1) = 305
        SFM_BITMAP(91, 2) = 328
        SFM_BITMAP(92, 0) = 4
        SFM_BITMAP(92, 1) = 329
        SFM_BITMAP(92, 2) = 0
        'ビットマップ(93)',ビットマップ(94)',ビットマップ(95)' ;8D,2
        SFM_BITMAP(93, 0) = 1
        SFM_BITMAP(93, 1) = 352
        SFM_BITMAP(93, 2) = 0
        SFM_BITMAP(94, 0) = 2
        SFM_BITMAP(94, 1) = 353
        SFM_BITMAP(94, 2) = 376
        SFM_BITMAP(95, 0) = 4
        SFM_BITMAP(95, 1) = 377
        SFM_BITMAP(95, 2) = 0
        'ビットマップ(96)',ビットマップ(97)',ビットマップ(98)' ;1E,2
        SFM_BITMAP(96, 0) = 1
        ' 1E, row 96, base 22 - 2*4 = 14.
        SFM_BITMAP(96, 1) = 14
        SFM_BITMAP(96, 2) = 0
        SFM_BITMAP(97, 0) = 2
        SFM_BITMAP(97, 1) = 15
        SFM_BITMAP(97, 2) = 38
        SFM_BITMAP(98, 0) = 4
        SFM_BITMAP(98, 1) = 39
        SFM_BITMAP(98, 2) = 0
        'ビットマップ(99)',ビットマップ(100)',ビットマップ(101)' ;2E,2
        SFM_BITMAP(99, 0) = 1
        SFM_BITMAP(99, 1) = 62
        SFM_BITMAP(99, 2) = 0
        SFM_BITMAP(100, 0) = 2
        SFM_BITMAP(100, 1) = 63
        SFM_BITMAP(100, 2) = 86
        SFM_BITMAP(101, 0) = 4
        SFM_BITMAP(101, 1) = 87
        SFM_BITMAP(101, 2) = 0
        'ビットマップ(102)',ビットマップ(103)',ビットマップ(104)' ;3E,2
        SFM_BITMAP(102, 0) = 1
        SFM_BITMAP(102, 1) = 110
        SFM_BITMAP(102, 2) = 0
        SFM_BITMAP(103, 0) = 2
        SFM_BITMAP(103, 1) = 111
        SFM_BITMAP(103, 2) = 134
        SFM_BITMAP(104, 0) = 4
        SFM_BITMAP(104, 1) = 135
        SFM_BITMAP(104, 2) = 0
        'ビットマップ(105)',ビットマップ(106)',ビットマップ(107)' ;4E,2
        SFM_BITMAP(105, 0) = 1
        SFM_BITMAP(105, 1) = 158
        SFM_BITMAP(105, 2) = 0
        SFM_BITMAP(106, 0) = 2
        SFM_BITMAP(106, 1) = 159
        SFM_BITMAP(106, 2) = 182
        SFM_BITMAP(107, 0) = 4
        SFM_BITMAP(107, 1) = 183
        SFM_BITMAP(107, 2) = 0
        'ビットマップ(108)',ビットマップ(109)',ビットマップ(110)' ;5E,2
        SFM_BITMAP(108, 0) = 1
        SFM_BITMAP(108, 1) = 206
        SFM_BITMAP(108, 2) = 0
        SFM_BITMAP(109, 0) = 2
        SFM_BITMAP(109, 1) = 207
        SFM_BITMAP(109, 2) = 230
        SFM_BITMAP(110, 0) = 4
        SFM_BITMAP(110, 1) = 231
        SFM_BITMAP(110, 2) = 0
        'ビットマップ(111)',ビットマップ(112)',ビットマップ(113)' ;6E,2
        SFM_BITMAP(111, 0) = 1
        SFM_BITMAP(111, 1) = 254
        SFM_BITMAP(111, 2) = 0
        SFM_BITMAP(112, 0) = 2
        SFM_BITMAP(112, 1) = 255
        SFM_BITMAP(112, 2) = 278
        SFM_BITMAP(113, 0) = 4
        SFM_BITMAP(113, 1) = 279
        SFM_BITMAP(113, 2) = 0
        'ビットマップ(114)',ビットマップ(115)',ビットマップ(116)' ;7E,2
        SFM_BITMAP(114, 0) = 1
        SFM_BITMAP(114, 1) = 302
        SFM_BITMAP(114, 2) = 0
        SFM_BITMAP(115, 0) = 2
        SFM_BITMAP(115, 1) = 303
        SFM_BITMAP(115, 2) = 326
        SFM_BITMAP(116, 0) = 4
        SFM_BITMAP(116, 1) = 327
        SFM_BITMAP(116, 2) = 0
        'ビットマップ(117)',ビットマップ(118)',ビットマップ(119)' ;8E,2
        SFM_BITMAP(117, 0) = 1
        SFM_BITMAP(117, 1) = 350
        SFM_BITMAP(117, 2) = 0
        SFM_BITMAP(118, 0) = 2
        SFM_BITMAP(118, 1) = 351
        SFM_BITMAP(118, 2) = 374
        SFM_BITMAP(119, 0) = 4
        SFM_BITMAP(119, 1) = 375
        SFM_BITMAP(119, 2) = 0
        'ビットマップ(120)',ビットマップ(121)',ビットマップ(122)' ;1F,2
        SFM_BITMAP(120, 0) = 1
        ' 1F, row 120, base 22 - 2*5 = 12.
        SFM_BITMAP(120, 1) = 12
        SFM_BITMAP(120, 2) = 0
        SFM_BITMAP(121, 0) = 2
        SFM_BITMAP(121, 1) = 13
        SFM_BITMAP(121, 2) = 36
        SFM_BITMAP(122, 0) = 4
        SFM_BITMAP(122, 1) = 37
        SFM_BITMAP(122, 2) = 0
        'ビットマップ(123)',ビットマップ(124)',ビットマップ(125)' ;2F,2
        SFM_BITMAP(123, 0) = 1
        SFM_BITMAP(123, 1) = 60
        SFM_BITMAP(123, 2) = 0
        SFM_BITMAP(124, 0) = 2
        SFM_BITMAP(124, 1) = 61
        SFM_BITMAP(124, 2) = 84
        SFM_BITMAP(125, 0) = 4
        SFM_BITMAP(125, 1) = 85
        SFM_BITMAP(125, 2) = 0
        'ビットマップ(126)',ビットマップ(127)',ビットマップ(128)' ;3F,2
        SFM_BITMAP(126, 0) = 1
        SFM_BITMAP(126, 1) = 108
        SFM_BITMAP(126, 2) = 0
        SFM_BITMAP(127, 0) = 2
        SFM_BITMAP(127, 1) = 109
        SFM_BITMAP(127, 2) = 132
        SFM_BITMAP(128, 0) = 4
        SFM_BITMAP(128, 1) = 133
        SFM_BITMAP(128, 2) = 0
        'ビットマップ(129)',ビットマップ(130)',ビットマップ(131)' ;4F,2
        SFM_BITMAP(129, 0) = 1
        SFM_BITMAP(129, 1) = 156
        SFM_BITMAP(129, 2) = 0
        SFM_BITMAP(130, 0) = 2
        SFM_BITMAP(130, 1) = 157
        SFM_BITMAP(130, 2) = 180
        SFM_BITMAP(131, 0) = 4
        SFM_BITMAP(131, 1) = 181
        SFM_BITMAP(131, 2) = 0
        'ビットマップ(132)',ビットマップ(133)',ビットマップ(134)' ;5F,2
        SFM_BITMAP(132, 0) = 1
        SFM_BITMAP(132, 1) = 204
        SFM_BITMAP(132, 2) = 0
        SFM_BITMAP(133, 0) = 2
        SFM_BITMAP(133, 1) = 205
        SFM_BITMAP(133, 2) = 228
        SFM_BITMAP(134, 0) = 4
        SFM_BITMAP(134, 1) = 229
        SFM_BITMAP(134, 2) = 0
        'ビットマップ(135)',ビットマップ(136)',ビットマップ(137)' ;6F,2
        SFM_BITMAP(135, 0) = 1
        SFM_BITMAP(135, 1) = 252
        SFM_BITMAP(135, 2) = 0
        SFM_BITMAP(136, 0) = 2
        SFM_BITMAP(136, 1) = 253
        SFM_BITMAP(136, 2) = 276
        SFM_BITMAP(137, 0) = 4
        SFM_BITMAP(137, 1) = 277
        SFM_BITMAP(137, 2) = 0
        'ビットマップ(138)',ビットマップ(139)',ビットマップ(140)' ;7F,2
        SFM_BITMAP(138, 0) = 1
        SFM_BITMAP(138, 1) = 300
        SFM_BITMAP(138, 2) = 0
        SFM_BITMAP(139, 0) = 2
        SFM_BITMAP(139, 1) = 301
        SFM_BITMAP(139, 2) = 324
        SFM_BITMAP(140, 0) = 4
        SFM_BITMAP(140, 1) = 325
        SFM_BITMAP(140, 2) = 0
        'ビットマップ(141)',ビットマップ(142)',ビットマップ(143)' ;8F,2
        SFM_BITMAP(141, 0) = 1
        SFM_BITMAP(141, 1) = 348
        SFM_BITMAP(141, 2) = 0
        SFM_BITMAP(142, 0) = 2
        SFM_BITMAP(142, 1) = 349
        SFM_BITMAP(142, 2) = 372
        SFM_BITMAP(143, 0) = 4
        SFM_BITMAP(143, 1) = 373
        SFM_BITMAP(143, 2) = 0
        'ビットマップ(144)',ビットマップ(145)',ビットマップ(146)' ;1G,2
        SFM_BITMAP(144, 0) = 1
        ' 1G, row 144, base 22 - 2*6 = 10.
        SFM_BITMAP(144, 1) = 10
        SFM_BITMAP(144, 2) = 0
        SFM_BITMAP(145, 0) = 2
        SFM_BITMAP(145, 1) = 11
        SFM_BITMAP(145, 2) = 34
        SFM_BITMAP(146, 0) = 4
        SFM_BITMAP(146, 1) = 35
        SFM_BITMAP(146, 2) = 0
        'ビットマップ(147)',ビットマップ(148)',ビットマップ(149)' ;2G,2
        SFM_BITMAP(147, 0) = 1
        SFM_BITMAP(147, 1) = 58
        SFM_BITMAP(147, 2) = 0
        SFM_BITMAP(148, 0) = 2
        SFM_BITMAP(148, 1) = 59
        SFM_BITMAP(148, 2) = 82
        SFM_BITMAP(149, 0) = 4
        SFM_BITMAP(149, 1) = 83
        SFM_BITMAP(149, 2) = 0
        'ビットマップ(150)',ビットマップ(151)',ビットマップ(152)' ;3G,2
        SFM_BITMAP(150, 0) = 1
        SFM_BITMAP(150, 1) = 106
        SFM_BITMAP(150, 2) = 0
        SFM_BITMAP(151, 0) = 2
        SFM_BITMAP(151, 1) = 107
        SFM_BITMAP(151, 2) = 130
        SFM_BITMAP(152, 0) = 4
        SFM_BITMAP(152, 1) = 131
        SFM_BITMAP(152, 2) = 0
        'ビットマップ(153)',ビットマップ(154)',ビットマップ(155)' ;4G,2
        SFM_BITMAP(153, 0) = 1
        SFM_BITMAP(153, 1) = 154
        SFM_BITMAP(153, 2) = 0
        SFM_BITMAP(154, 0) = 2
        SFM_BITMAP(154, 1) = 155
        SFM_BITMAP(154, 2) = 178
        SFM_BITMAP(155, 0) = 4
        SFM_BITMAP(155, 1) = 179
        SFM_BITMAP(155, 2) = 0
        'ビットマップ(156)',ビットマップ(157)',ビットマップ(158)' ;5G,2
        SFM_BITMAP(156, 0) = 1
        SFM_BITMAP(156, 1) = 202
        SFM_BITMAP(156, 2) = 0
        SFM_BITMAP(157, 0) = 2
        SFM_BITMAP(157, 1) = 203
        SFM_BITMAP(157, 2) = 226
        SFM_BITMAP(158, 0) = 4
        SFM_BITMAP(158, 1) = 227
        SFM_BITMAP(158, 2) = 0
        'ビットマップ(159)',ビットマップ(160)',ビットマップ(161)' ;6G,2
        SFM_BITMAP(159, 0) = 1
        ' 6G: L=6 and d=6 give row 3*(48 + 5) = 159 and base 5*48 + 22 - 12 = 250. Its values 250,
        ' 251, 274 and 275 fall inside digit 6's block of 240 to 287.
        SFM_BITMAP(159, 1) = 250
        SFM_BITMAP(159, 2) = 0
        SFM_BITMAP(160, 0) = 2
        SFM_BITMAP(160, 1) = 251
        SFM_BITMAP(160, 2) = 274
        SFM_BITMAP(161, 0) = 4
        SFM_BITMAP(161, 1) = 275
        SFM_BITMAP(161, 2) = 0
        'ビットマップ(162)',ビットマップ(163)',ビットマップ(164)' ;7G,2
        SFM_BITMAP(162, 0) = 1
        SFM_BITMAP(162, 1) = 298
        SFM_BITMAP(162, 2) = 0
        SFM_BITMAP(163, 0) = 2
        SFM_BITMAP(163, 1) = 299
        SFM_BITMAP(163, 2) = 322
        SFM_BITMAP(164, 0) = 4
        SFM_BITMAP(164, 1) = 323
        SFM_BITMAP(164, 2) = 0
        'ビットマップ(165)',ビットマップ(166)',ビットマップ(167)' ;8G,2
        SFM_BITMAP(165, 0) = 1
        SFM_BITMAP(165, 1) = 346
        SFM_BITMAP(165, 2) = 0
        SFM_BITMAP(166, 0) = 2
        SFM_BITMAP(166, 1) = 347
        SFM_BITMAP(166, 2) = 370
        SFM_BITMAP(167, 0) = 4
        SFM_BITMAP(167, 1) = 371
        SFM_BITMAP(167, 2) = 0
        'ビットマップ(168)',ビットマップ(169)',ビットマップ(170)' ;1H,2
        SFM_BITMAP(168, 0) = 1
        ' 1H, row 168, base 22 - 2*7 = 8.
        SFM_BITMAP(168, 1) = 8
        SFM_BITMAP(168, 2) = 0
        SFM_BITMAP(169, 0) = 2
        SFM_BITMAP(169, 1) = 9
        SFM_BITMAP(169, 2) = 32
        SFM_BITMAP(170, 0) = 4
        SFM_BITMAP(170, 1) = 33
        SFM_BITMAP(170, 2) = 0
        'ビットマップ(171)',ビットマップ(172)',ビットマップ(173)' ;2H,2
        SFM_BITMAP(171, 0) = 1
        SFM_BITMAP(171, 1) = 56
        SFM_BITMAP(171, 2) = 0
        SFM_BITMAP(172, 0) = 2
        SFM_BITMAP(172, 1) = 57
        SFM_BITMAP(172, 2) = 80
        SFM_BITMAP(173, 0) = 4
        SFM_BITMAP(173, 1) = 81
        SFM_BITMAP(173, 2) = 0
        'ビットマップ(174)',ビットマップ(175)',ビットマップ(176)' ;3H,2
        SFM_BITMAP(174, 0) = 1
        SFM_BITMAP(174, 1) = 104
        SFM_BITMAP(174, 2) = 0
        SFM_BITMAP(175, 0) = 2
        SFM_BITMAP(175, 1) = 105
        SFM_BITMAP(175, 2) = 128
        SFM_BITMAP(176, 0) = 4
        SFM_BITMAP(176, 1) = 129
        SFM_BITMAP(176, 2) = 0
        'ビットマップ(177)',ビットマップ(178)',ビットマップ(179)' ;4H,2
        SFM_BITMAP(177, 0) = 1
        SFM_BITMAP(177, 1) = 152
        SFM_BITMAP(177, 2) = 0
        SFM_BITMAP(178, 0) = 2
        SFM_BITMAP(178, 1) = 153
        SFM_BITMAP(178, 2) = 176
        SFM_BITMAP(179, 0) = 4
        SFM_BITMAP(179, 1) = 177
        SFM_BITMAP(179, 2) = 0
        'ビットマップ(180)',ビットマップ(181)',ビットマップ(182)' ;5H,2
        SFM_BITMAP(180, 0) = 1
        SFM_BITMAP(180, 1) = 200
        SFM_BITMAP(180, 2) = 0
        SFM_BITMAP(181, 0) = 2
        SFM_BITMAP(181, 1) = 201
        SFM_BITMAP(181, 2) = 224
        SFM_BITMAP(182, 0) = 4
        SFM_BITMAP(182, 1) = 225
        SFM_BITMAP(182, 2) = 0
        'ビットマップ(183)',ビットマップ(184)',ビットマップ(185)' ;6H,2
        SFM_BITMAP(183, 0) = 1
        SFM_BITMAP(183, 1) = 248
        SFM_BITMAP(183, 2) = 0
        SFM_BITMAP(184, 0) = 2
        SFM_BITMAP(184, 1) = 249
        SFM_BITMAP(184, 2) = 272
        SFM_BITMAP(185, 0) = 4
        SFM_BITMAP(185, 1) = 273
        SFM_BITMAP(185, 2) = 0
        'ビットマップ(186)',ビットマップ(187)',ビットマップ(188)' ;7H,2
        SFM_BITMAP(186, 0) = 1
        SFM_BITMAP(186, 1) = 296
        SFM_BITMAP(186, 2) = 0
        SFM_BITMAP(187, 0) = 2
        SFM_BITMAP(187, 1) = 297
        SFM_BITMAP(187, 2) = 320
        SFM_BITMAP(188, 0) = 4
        SFM_BITMAP(188, 1) = 321
        SFM_BITMAP(188, 2) = 0
        'ビットマップ(189)',ビットマップ(190)',ビットマップ(191)' ;8H,2
        SFM_BITMAP(189, 0) = 1
        SFM_BITMAP(189, 1) = 344
        SFM_BITMAP(189, 2) = 0
        SFM_BITMAP(190, 0) = 2
        SFM_BITMAP(190, 1) = 345
        SFM_BITMAP(190, 2) = 368
        SFM_BITMAP(191, 0) = 4
        SFM_BITMAP(191, 1) = 369
        SFM_BITMAP(191, 2) = 0
        'ビットマップ(192)',ビットマップ(193)',ビットマップ(194)' ;1J,2
        SFM_BITMAP(192, 0) = 1
        ' The tags go from H straight to J, so J takes letter position 8: row 3*(8*8 + 0) = 192
        ' and base 22 - 16 = 6. The row and base formulas only hold with that position.
        SFM_BITMAP(192, 1) = 6
        SFM_BITMAP(192, 2) = 0
        SFM_BITMAP(193, 0) = 2
        SFM_BITMAP(193, 1) = 7
        SFM_BITMAP(193, 2) = 30
        SFM_BITMAP(194, 0) = 4
        SFM_BITMAP(194, 1) = 31
        SFM_BITMAP(194, 2) = 0
        'ビットマップ(195)',ビットマップ(196)',ビットマップ(197)' ;2J,2
        SFM_BITMAP(195, 0) = 1
        SFM_BITMAP(195, 1) = 54
        SFM_BITMAP(195, 2) = 0
        SFM_BITMAP(196, 0) = 2
        SFM_BITMAP(196, 1) = 55
        SFM_BITMAP(196, 2) = 78
        SFM_BITMAP(197, 0) = 4
        SFM_BITMAP(197, 1) = 79
        SFM_BITMAP(197, 2) = 0
        'ビットマップ(198)',ビットマップ(199)',ビットマップ(200)' ;3J,2
        SFM_BITMAP(198, 0) = 1
        SFM_BITMAP(198, 1) = 102
        SFM_BITMAP(198, 2) = 0
        SFM_BITMAP(199, 0) = 2
        SFM_BITMAP(199, 1) = 103
        SFM_BITMAP(199, 2) = 126
        SFM_BITMAP(200, 0) = 4
        SFM_BITMAP(200, 1) = 127
        SFM_BITMAP(200, 2) = 0
        'ビットマップ(201)',ビットマップ(202)',ビットマップ(203)' ;4J,2
        SFM_BITMAP(201, 0) = 1
        SFM_BITMAP(201, 1) = 150
        SFM_BITMAP(201, 2) = 0
        SFM_BITMAP(202, 0) = 2
        SFM_BITMAP(202, 1) = 151
        SFM_BITMAP(202, 2) = 174
        SFM_BITMAP(203, 0) = 4
        SFM_BITMAP(203, 1) = 175
        SFM_BITMAP(203, 2) = 0
        'ビットマップ(204)',ビットマップ(205)',ビットマップ(206)' ;5J,2
        SFM_BITMAP(204, 0) = 1
        SFM_BITMAP(204, 1) = 198
        SFM_BITMAP(204, 2) = 0
        SFM_BITMAP(205, 0) = 2
        SFM_BITMAP(205, 1) = 199
        SFM_BITMAP(205, 2) = 222
        SFM_BITMAP(206, 0) = 4
        SFM_BITMAP(206, 1) = 223
        SFM_BITMAP(206, 2) = 0
        'ビットマップ(207)',ビットマップ(208)',ビットマップ(209)' ;6J,2
        SFM_BITMAP(207, 0) = 1
        SFM_BITMAP(207, 1) = 246
        SFM_BITMAP(207, 2) = 0
        SFM_BITMAP(208, 0) = 2
        SFM_BITMAP(208, 1) = 247
        SFM_BITMAP(208, 2) = 270
        SFM_BITMAP(209, 0) = 4
        SFM_BITMAP(209, 1) = 271
        SFM_BITMAP(209, 2) = 0
        'ビットマップ(210)',ビットマップ(211)',ビットマップ(212)' ;7J,2
        SFM_BITMAP(210, 0) = 1
        SFM_BITMAP(210, 1) = 294
        SFM_BITMAP(210, 2) = 0
        SFM_BITMAP(211, 0) = 2
        SFM_BITMAP(211, 1) = 295
        SFM_BITMAP(211, 2) = 318
        SFM_BITMAP(212, 0) = 4
        SFM_BITMAP(212, 1) = 319
        SFM_BITMAP(212, 2) = 0
        'ビットマップ(213)',ビットマップ(214)',ビットマップ(215)' ;8J,2
        SFM_BITMAP(213, 0) = 1
        ' 8J: L=8 and d=8 give row 3*(64 + 7) = 213 and base 7*48 + 22 - 16 = 342, with 343, 366
        ' and 367 following in the same triple.
        SFM_BITMAP(213, 1) = 342
        SFM_BITMAP(213, 2) = 0
        SFM_BITMAP(214, 0) = 2
        SFM_BITMAP(214, 1) = 343
        SFM_BITMAP(214, 2) = 366
        SFM_BITMAP(215, 0) = 4
        SFM_BITMAP(215, 1) = 367
        SFM_BITMAP(215, 2) = 0
        'ビットマップ(216)',ビットマップ(217)',ビットマップ(218)' ;1K,2
        SFM_BITMAP(216, 0) = 1
        ' 1K, row 216, base 22 - 2*9 = 4.
        SFM_BITMAP(216, 1) = 4
        SFM_BITMAP(216, 2) = 0
        SFM_BITMAP(217, 0) = 2
        SFM_BITMAP(217, 1) = 5
        SFM_BITMAP(217, 2) = 28
        SFM_BITMAP(218, 0) = 4
        SFM_BITMAP(218, 1) = 29
        SFM_BITMAP(218, 2) = 0
        'ビットマップ(219)',ビットマップ(220)',ビットマップ(221)' ;2K,2
        SFM_BITMAP(219, 0) = 1
        SFM_BITMAP(219, 1) = 52
        SFM_BITMAP(219, 2) = 0
        SFM_BITMAP(220, 0) = 2
        SFM_BITMAP(220, 1) = 53
        SFM_BITMAP(220, 2) = 76
        SFM_BITMAP(221, 0) = 4
        SFM_BITMAP(221, 1) = 77
        SFM_BITMAP(221, 2) = 0
        'ビットマップ(222)',ビットマップ(223)',ビットマップ(224)' ;3K,2
        SFM_BITMAP(222, 0) = 1
        SFM_BITMAP(222, 1) = 100
        SFM_BITMAP(222, 2) = 0
        SFM_BITMAP(223, 0) = 2
        SFM_BITMAP(223, 1) = 101
        SFM_BITMAP(223, 2) = 124
        SFM_BITMAP(224, 0) = 4
        SFM_BITMAP(224, 1) = 125
        SFM_BITMAP(224, 2) = 0
        'ビットマップ(225)',ビットマップ(226)',ビットマップ(227)' ;4K,2
        SFM_BITMAP(225, 0) = 1
        SFM_BITMAP(225, 1) = 148
        SFM_BITMAP(225, 2) = 0
        SFM_BITMAP(226, 0) = 2
        SFM_BITMAP(226, 1) = 149
        SFM_BITMAP(226, 2) = 172
        SFM_BITMAP(227, 0) = 4
        SFM_BITMAP(227, 1) = 173
        SFM_BITMAP(227, 2) = 0
        'ビットマップ(228)',ビットマップ(229)',ビットマップ(230)' ;5K,2
        SFM_BITMAP(228, 0) = 1
        SFM_BITMAP(228, 1) = 196
        SFM_BITMAP(228, 2) = 0
        SFM_BITMAP(229, 0) = 2
        SFM_BITMAP(229, 1) = 197
        SFM_BITMAP(229, 2) = 220
        SFM_BITMAP(230, 0) = 4
        SFM_BITMAP(230, 1) = 221
        SFM_BITMAP(230, 2) = 0
        'ビットマップ(231)',ビットマップ(232)',ビットマップ(233)' ;6K,2
        SFM_BITMAP(231, 0) = 1
        SFM_BITMAP(231, 1) = 244
        SFM_BITMAP(231, 2) = 0
        SFM_BITMAP(232, 0) = 2
        SFM_BITMAP(232, 1) = 245
        SFM_BITMAP(232, 2) = 268
        SFM_BITMAP(233, 0) = 4
        SFM_BITMAP(233, 1) = 269
        SFM_BITMAP(233, 2) = 0
        'ビットマップ(234)',ビットマップ(235)',ビットマップ(236)' ;7K,2
        SFM_BITMAP(234, 0) = 1
        SFM_BITMAP(234, 1) = 292
        SFM_BITMAP(234, 2) = 0
        SFM_BITMAP(235, 0) = 2
        SFM_BITMAP(235, 1) = 293
        SFM_BITMAP(235, 2) = 316
        SFM_BITMAP(236, 0) = 4
        SFM_BITMAP(236, 1) = 317
        SFM_BITMAP(236, 2) = 0
        'ビットマップ(237)',ビットマップ(238)',ビットマップ(239)' ;8K,2
        SFM_BITMAP(237, 0) = 1
        SFM_BITMAP(237, 1) = 340
        SFM_BITMAP(237, 2) = 0
        SFM_BITMAP(238, 0) = 2
        SFM_BITMAP(238, 1) = 341
        SFM_BITMAP(238, 2) = 364
        SFM_BITMAP(239, 0) = 4
        SFM_BITMAP(239, 1) = 365
        SFM_BITMAP(239, 2) = 0
        'ビットマップ(240)',ビットマップ(241)',ビットマップ(242)' ;1L,2
        SFM_BITMAP(240, 0) = 1
        ' 1L, row 240, base 22 - 2*10 = 2.
        SFM_BITMAP(240, 1) = 2
        SFM_BITMAP(240, 2) = 0
        SFM_BITMAP(241, 0) = 2
        SFM_BITMAP(241, 1) = 3
        SFM_BITMAP(241, 2) = 26
        SFM_BITMAP(242, 0) = 4
        SFM_BITMAP(242, 1) = 27
        SFM_BITMAP(242, 2) = 0
        'ビットマップ(243)',ビットマップ(244)',ビットマップ(245)' ;2L,2
        SFM_BITMAP(243, 0) = 1
        SFM_BITMAP(243, 1) = 50
        SFM_BITMAP(243, 2) = 0
        SFM_BITMAP(244, 0) = 2
        SFM_BITMAP(244, 1) = 51
        SFM_BITMAP(244, 2) = 74
        SFM_BITMAP(245, 0) = 4
        SFM_BITMAP(245, 1) = 75
        SFM_BITMAP(245, 2) = 0
        'ビットマップ(246)',ビットマップ(247)',ビットマップ(248)' ;3L,2
        SFM_BITMAP(246, 0) = 1
        SFM_BITMAP(246, 1) = 98
        SFM_BITMAP(246, 2) = 0
        SFM_BITMAP(247, 0) = 2
        SFM_BITMAP(247, 1) = 99
        SFM_BITMAP(247, 2) = 122
        SFM_BITMAP(248, 0) = 4
        SFM_BITMAP(248, 1) = 123
        SFM_BITMAP(248, 2) = 0
        'ビットマップ(249)',ビットマップ(250)',ビットマップ(251)' ;4L,2
        SFM_BITMAP(249, 0) = 1
        SFM_BITMAP(249, 1) = 146
        SFM_BITMAP(249, 2) = 0
        SFM_BITMAP(250, 0) = 2
        SFM_BITMAP(250, 1) = 147
        SFM_BITMAP(250, 2) = 170
        SFM_BITMAP(251, 0) = 4
        SFM_BITMAP(251, 1) = 171
        SFM_BITMAP(251, 2) = 0
        'ビットマップ(252)',ビットマップ(253)',ビットマップ(254)' ;5L,2
        SFM_BITMAP(252, 0) = 1
        SFM_BITMAP(252, 1) = 194
        SFM_BITMAP(252, 2) = 0
        SFM_BITMAP(253, 0) = 2
        SFM_BITMAP(253, 1) = 195
        SFM_BITMAP(253, 2) = 218
        SFM_BITMAP(254, 0) = 4
        SFM_BITMAP(254, 1) = 219
        SFM_BITMAP(254, 2) = 0
        'ビットマップ(255)',ビットマップ(256)',ビットマップ(257)' ;6L,2
        SFM_BITMAP(255, 0) = 1
        SFM_BITMAP(255, 1) = 242
        SFM_BITMAP(255, 2) = 0
        SFM_BITMAP(256, 0) = 2
        SFM_BITMAP(256, 1) = 243
        SFM_BITMAP(256, 2) = 266
        SFM_BITMAP(257, 0) = 4
        SFM_BITMAP(257, 1) = 267
        SFM_BITMAP(257, 2) = 0
        'ビットマップ(258)',ビットマップ(259)',ビットマップ(260)' ;7L,2
        SFM_BITMAP(258, 0) = 1
        SFM_BITMAP(258, 1) = 290
        SFM_BITMAP(258, 2) = 0
        SFM_BITMAP(259, 0) = 2
        SFM_BITMAP(259, 1) = 291
        SFM_BITMAP(259, 2) = 314
        SFM_BITMAP(260, 0) = 4
        SFM_BITMAP(260, 1) = 315
        SFM_BITMAP(260, 2) = 0
        'ビットマップ(261)',ビットマップ(262)',ビットマップ(263)' ;8L,2
        SFM_BITMAP(261, 0) = 1
        SFM_BITMAP(261, 1) = 338
        SFM_BITMAP(261, 2) = 0
        SFM_BITMAP(262, 0) = 2
        SFM_BITMAP(262, 1) = 339
        SFM_BITMAP(262, 2) = 362
        SFM_BITMAP(263, 0) = 4
        SFM_BITMAP(263, 1) = 363
        SFM_BITMAP(263, 2) = 0
        'ビットマップ(264)',ビットマップ(265)',ビットマップ(266)' ;1M,2
        SFM_BITMAP(264, 0) = 1
        ' 1M is the last letter, position 11, so its base is 22 - 22 = 0. Column 1 of row 264
        ' therefore holds the value 0, the same number that fills column 2 of every first and last
        ' row.
        SFM_BITMAP(264, 1) = 0
        ' Column 2 here is 0 as in every first row. The whole of row 264 apart from column 0 is
        ' zero, while row 265 below carries 1 and 24.
        SFM_BITMAP(264, 2) = 0
        SFM_BITMAP(265, 0) = 2
        SFM_BITMAP(265, 1) = 1
        SFM_BITMAP(265, 2) = 24
        SFM_BITMAP(266, 0) = 4
        SFM_BITMAP(266, 1) = 25
        SFM_BITMAP(266, 2) = 0
        'ビットマップ(267)',ビットマップ(268)',ビットマップ(269)' ;2M,2
        SFM_BITMAP(267, 0) = 1
        ' 2M, base 48. Its four values 48, 49, 72 and 73 are the lowest in digit 2's block, just
        ' as 1M's 0, 1, 24 and 25 are the lowest in digit 1's block.
        SFM_BITMAP(267, 1) = 48
        SFM_BITMAP(267, 2) = 0
        SFM_BITMAP(268, 0) = 2
        SFM_BITMAP(268, 1) = 49
        SFM_BITMAP(268, 2) = 72
        SFM_BITMAP(269, 0) = 4
        SFM_BITMAP(269, 1) = 73
        SFM_BITMAP(269, 2) = 0
        'ビットマップ(270)',ビットマップ(271)',ビットマップ(272)' ;3M,2
        SFM_BITMAP(270, 0) = 1
        SFM_BITMAP(270, 1) = 96
        SFM_BITMAP(270, 2) = 0
        SFM_BITMAP(271, 0) = 2
        SFM_BITMAP(271, 1) = 97
        SFM_BITMAP(271, 2) = 120
        SFM_BITMAP(272, 0) = 4
        SFM_BITMAP(272, 1) = 121
        SFM_BITMAP(272, 2) = 0
        'ビットマップ(273)',ビットマップ(274)',ビットマップ(275)' ;4M,2
        SFM_BITMAP(273, 0) = 1
        SFM_BITMAP(273, 1) = 144
        SFM_BITMAP(273, 2) = 0
        SFM_BITMAP(274, 0) = 2
        SFM_BITMAP(274, 1) = 145
        SFM_BITMAP(274, 2) = 168
        SFM_BITMAP(275, 0) = 4
        SFM_BITMAP(275, 1) = 169
        SFM_BITMAP(275, 2) = 0
        'ビットマップ(276)',ビットマップ(277)',ビットマップ(278)' ;5M,2
        SFM_BITMAP(276, 0) = 1
        SFM_BITMAP(276, 1) = 192
        SFM_BITMAP(276, 2) = 0
        SFM_BITMAP(277, 0) = 2
        SFM_BITMAP(277, 1) = 193
        SFM_BITMAP(277, 2) = 216
        SFM_BITMAP(278, 0) = 4
        SFM_BITMAP(278, 1) = 217
        SFM_BITMAP(278, 2) = 0
        'ビットマップ(279)',ビットマップ(280)',ビットマップ(281)' ;6M,2
        SFM_BITMAP(279, 0) = 1
        SFM_BITMAP(279, 1) = 240
        SFM_BITMAP(279, 2) = 0
        SFM_BITMAP(280, 0) = 2
        SFM_BITMAP(280, 1) = 241
        SFM_BITMAP(280, 2) = 264
        SFM_BITMAP(281, 0) = 4
        SFM_BITMAP(281, 1) = 265
        SFM_BITMAP(281, 2) = 0
        'ビットマップ(282)',ビットマップ(283)',ビットマップ(284)' ;7M,2
        SFM_BITMAP(282, 0) = 1
        SFM_BITMAP(282, 1) = 288
        SFM_BITMAP(282, 2) = 0
        SFM_BITMAP(283, 0) = 2
        SFM_BITMAP(283, 1) = 289
        SFM_BITMAP(283, 2) = 312
        SFM_BITMAP(284, 0) = 4
        SFM_BITMAP(284, 1) = 313
        SFM_BITMAP(284, 2) = 0
        'ビットマップ(285)',ビットマップ(286)',ビットマップ(287)' ;8M,2
        SFM_BITMAP(285, 0) = 1
        ' 8M, the final triple: row 3*(88 + 7) = 285 and base 7*48 + 0 = 336, followed by 337 and
        ' 360 in the middle row and 361 in the last row.
        SFM_BITMAP(285, 1) = 336
        SFM_BITMAP(285, 2) = 0
        SFM_BITMAP(286, 0) = 2
        SFM_BITMAP(286, 1) = 337
        SFM_BITMAP(286, 2) = 360
        SFM_BITMAP(287, 0) = 4
        SFM_BITMAP(287, 1) = 361
        ' This write to row 287, column 2 completes all 288 rows. The 96 triples, at four distinct
        ' values each, cover the 384 values 0 to 383 between column 1 and the middle rows' column
        ' 2.
        SFM_BITMAP(287, 2) = 0
    End Sub
End Class
