''' <summary>
''' Parameter indexes by property name, as CConfigAll.Timers55-Transformers.vb names them. Each
''' value is the hex index in the name.
''' </summary>
Public Enum Param
    ''' <summary>
    ''' Indexes 1 to 4 and &amp;H10 carry only the Reserved name.
    ''' </summary>
    x0001_Reserved = &H1
    x0002_Reserved = &H2
    x0003_Reserved = &H3
    x0004_Reserved = &H4
    x0010_Reserved = &H10
    ''' <summary>
    ''' Transformers 00 to 15 fill &amp;HD0 to &amp;HDF, and 16 to 31 continue at &amp;H110.
    ''' Transformer n is therefore &amp;HD0 + n below 16 and &amp;H110 + (n - 16) from 16 on, so
    ''' transformer 17 is &amp;H111.
    ''' </summary>
    x00d0_DataTransformer00 = &HD0
    x00d1_DataTransformer01 = &HD1
    x00d2_DataTransformer02 = &HD2
    x00d3_DataTransformer03 = &HD3
    x00d4_DataTransformer04 = &HD4
    x00d5_DataTransformer05 = &HD5
    x00d6_DataTransformer06 = &HD6
    x00d7_DataTransformer07 = &HD7
    x00d8_DataTransformer08 = &HD8
    x00d9_DataTransformer09 = &HD9
    x00da_DataTransformer10 = &HDA
    x00db_DataTransformer11 = &HDB
    x00dc_DataTransformer12 = &HDC
    x00dd_DataTransformer13 = &HDD
    x00de_DataTransformer14 = &HDE
    x00df_DataTransformer15 = &HDF
    x0110_DataTransformer16 = &H110
    x0111_DataTransformer17 = &H111
    x0112_DataTransformer18 = &H112
    x0113_DataTransformer19 = &H113
    x0114_DataTransformer20 = &H114
    x0115_DataTransformer21 = &H115
    x0116_DataTransformer22 = &H116
    x0117_DataTransformer23 = &H117
    x0118_DataTransformer24 = &H118
    x0119_DataTransformer25 = &H119
    x011a_DataTransformer26 = &H11A
    x011b_DataTransformer27 = &H11B
    x011c_DataTransformer28 = &H11C
    x011d_DataTransformer29 = &H11D
    x011e_DataTransformer30 = &H11E
    x011f_DataTransformer31 = &H11F
    ''' <summary>
    ''' Timer n sits at &amp;H200 + n: Timer55 is &amp;H200 + &amp;H37 = &amp;H237, and Timer63 is
    ''' &amp;H23F.
    ''' </summary>
    x0237_Timer55 = &H237
    x0238_Timer56 = &H238
    x0239_Timer57 = &H239
    x023a_Timer58 = &H23A
    x023b_Timer59 = &H23B
    x023c_Timer60 = &H23C
    x023d_Timer61 = &H23D
    x023e_Timer62 = &H23E
    x023f_Timer63 = &H23F
End Enum

''' <summary>
''' Parameter indexes of the alarms 19 to 43, as CConfigAll.Alarms20-43.vb names them. Alarm
''' control n is at 2n + 368 and its threshold at 2n + 369.
''' </summary>
Public Class CProtocol

    ''' <summary>
    ''' Nested in CProtocol, the members are reached as CProtocol.eParameters. Each control is
    ''' followed directly by its threshold, giving one unbroken block from &amp;H197 to &amp;H1C7.
    ''' </summary>
    Public Enum eParameters
        ''' <summary>
        ''' The block opens with the threshold of alarm 19 at 2 × 19 + 369 = 407 = &amp;H197. There
        ''' is no AlarmControl19 member, which would be 406.
        ''' </summary>
        AlarmThreshold19 = &H197
        AlarmControl20 = &H198
        AlarmThreshold20 = &H199
        AlarmControl21 = &H19A
        AlarmThreshold21 = &H19B
        AlarmControl22 = &H19C
        AlarmThreshold22 = &H19D
        AlarmControl23 = &H19E
        AlarmThreshold23 = &H19F
        AlarmControl24 = &H1A0
        AlarmThreshold24 = &H1A1
        AlarmControl25 = &H1A2
        AlarmThreshold25 = &H1A3
        AlarmControl26 = &H1A4
        AlarmThreshold26 = &H1A5
        AlarmControl27 = &H1A6
        AlarmThreshold27 = &H1A7
        AlarmControl28 = &H1A8
        AlarmThreshold28 = &H1A9
        AlarmControl29 = &H1AA
        AlarmThreshold29 = &H1AB
        AlarmControl30 = &H1AC
        AlarmThreshold30 = &H1AD
        AlarmControl31 = &H1AE
        AlarmThreshold31 = &H1AF
        ''' <summary>
        ''' Worked check: AlarmControl32 is 2 × 32 + 368 = 432 = &amp;H1B0.
        ''' </summary>
        AlarmControl32 = &H1B0
        AlarmThreshold32 = &H1B1
        AlarmControl33 = &H1B2
        AlarmThreshold33 = &H1B3
        AlarmControl34 = &H1B4
        AlarmThreshold34 = &H1B5
        AlarmControl35 = &H1B6
        AlarmThreshold35 = &H1B7
        AlarmControl36 = &H1B8
        AlarmThreshold36 = &H1B9
        AlarmControl37 = &H1BA
        AlarmThreshold37 = &H1BB
        AlarmControl38 = &H1BC
        AlarmThreshold38 = &H1BD
        AlarmControl39 = &H1BE
        AlarmThreshold39 = &H1BF
        AlarmControl40 = &H1C0
        AlarmThreshold40 = &H1C1
        AlarmControl41 = &H1C2
        AlarmThreshold41 = &H1C3
        AlarmControl42 = &H1C4
        AlarmThreshold42 = &H1C5
        AlarmControl43 = &H1C6
        ''' <summary>
        ''' The threshold of alarm 43, 2 × 43 + 369 = 455 = &amp;H1C7, ends the block.
        ''' </summary>
        AlarmThreshold43 = &H1C7
    End Enum

End Class
