; NsfSngSeqChgV2: the 128-byte 6502 driver that 作成 copies into the output NSF and patches.
; NEW is where it is placed; the tables follow it: song map (NEW+128), play time in seconds,
; high bytes (NEW+128+n) and low bytes (NEW+128+2n), n = song count.
; Work RAM: $7FFC song, $7FFD frame count, $7FFE/$7FFF seconds left (low/high).
; Bytes marked * are patched by 作成.
;
; init (NEW+0), A = new song number (0-based)
 0: 8D FC 7F   STA $7FFC        ; current song
 3: A8         TAY
 4: A9 00      LDA #0
 6: 8D FD 7F   STA $7FFD        ; frame count
 9: EA x9      NOP              ; (free)
18: B9 ** **   LDA timeH,Y      ; * 19-20 time table, high bytes
21: 8D FF 7F   STA $7FFF
24: B9 ** **   LDA timeL,Y      ; * 25-26 time table, low bytes
27: 8D FE 7F   STA $7FFE
30: B9 ** **   LDA map,Y        ; * 31-32 song map: the original song
33: 4C ** **   JMP init         ; * 34-35 the original init
36: **         .byte count      ; * 36 song count
; play (NEW+37)
37: AD FE 7F   LDA $7FFE
40: 0D FF 7F   ORA $7FFF
43: F0 2B      BEQ timeout      ; no time left
45: EE FD 7F   INC $7FFD
48: AD FD 7F   LDA $7FFD
51: C9 3C      CMP #60
53: 90 46      BCC play         ; not a whole second yet
55: A9 00      LDA #0
57: 8D FD 7F   STA $7FFD
60: AD FE 7F   LDA $7FFE        ; one second less
63: D0 03      BNE +3
65: CE FF 7F   DEC $7FFF
68: CE FE 7F   DEC $7FFE
71: 18         CLC
72: 90 33      BCC play
74: EA x14     NOP              ; (free)
88: A9 00      LDA #0           ; timeout: silence the sound
90: 8D 15 40   STA $4015
93: **         NOP / RTS        ; * 93 EA: continuous, 60: stop (stays silent)
94: AD FC 7F   LDA $7FFC        ; next song
97: 18         CLC
98: 69 01      ADC #1
100: A2 00     LDX #0           ; NTSC
102: EA x13    NOP              ; (free)
115: CD ** **  CMP count        ; * 116-117 NEW+36
118: 90 02     BCC +2
120: A9 00     LDA #0           ; wrap after the last song
122: 20 ** **  JSR NEW          ; * 123-124 the new init
125: 4C ** **  JMP play         ; * 126-127 the original play
