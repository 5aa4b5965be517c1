''' <summary>
''' Sizes water-fed fan heaters for a rectangular room and lists the catalogue units whose output at
''' a chosen fan speed covers the room's heat loss, either alone or in multiples. Load sets the
''' combo defaults and fills a fixed table of sixteen units with five speed rows each. cmdCalc_Click
''' checks the room and water inputs, works out the volume, the heat loss and a ΔT correction
''' factor, then filters the table into lstModels. The calculation leaves iSpeed, dKoef and
''' dGlobalVolume in form fields, and lstModels_MouseDoubleClick reads them to describe the picked
''' entry and look up its prices through FindAccessDBCode. The picture-box tabs swap hover images
''' and bring other forms of the program to the front.
''' </summary>
Public Class frmUH
    ''' <summary>
    ''' One fan speed row of a unit. Power is in kW: cmdCalc_Click multiplies it by 1000 to compare
    ''' it with watts, and the details show it with a kW label. Rash is the air flow in m³/h, dB is
    ''' the noise level and RPM is the fan speed.
    ''' </summary>
    Public Structure PROP
        Dim Power As Double
        Dim RPM As Integer
        Dim dB As Integer
        Dim Rash As Integer

    End Structure

    ''' <summary>
    ''' One catalogue unit. Phase is 1 or 3 in the Load table and is matched against the voltage
    ''' choice. Properties holds five speed rows, indexed directly by the fan speed combo's
    ''' SelectedIndex.
    ''' </summary>
    Public Structure UNIT
        Dim Code As String
        Dim Phase As Integer
        Dim Properties() As PROP

    End Structure

    ''' <summary>
    ''' Each tab picture pair holds the normal image at index 0 and the hover image at index 1. Load
    ''' fills them and the MouseEnter and MouseLeave handlers swap them.
    ''' </summary>
    Private imgTABLow(1) As Image
    Private imgTABDesign(1) As Image
    Private imgTABTop(1) As Image
    Private imgTABParts(1) As Image
    Private imgTABDB(1) As Image
    Private imgTABUnit(1) As Image
    Private imgTABClima(1) As Image

    ''' <summary>
    ''' Correction factor indexed by the rounded water-to-room temperature difference minus 30. Its
    ''' 76 entries cover differences 30 to 105, which is exactly the range cmdCalc_Click accepts.
    ''' Entry 35 (difference 65) is 1, and each entry is close to the difference divided by 65:
    ''' entry 0 is 0.462 for 30 (30/65 ≈ 0.4615), and entry 32 is 0.954 for 62.
    ''' </summary>
    Private dDelta() As Double = New Double() {0.462, 0.477, 0.492, 0.508, 0.523, 0.538, 0.554, 0.569, 0.585, 0.6, 0.615, 0.631, 0.646, 0.662, 0.677, 0.692, 0.708, 0.723, 0.738, 0.754, 0.769, _
                                               0.785, 0.8, 0.815, 0.831, 0.846, 0.862, 0.877, 0.892, 0.909, 0.923, 0.938, 0.954, 0.969, 0.985, 1, 1.015, 1.031, 1.046, 1.062, 1.077, _
                                               1.092, 1.108, 1.123, 1.138, 1.154, 1.169, 1.185, 1.2, 1.215, 1.231, 1.246, 1.262, 1.277, 1.292, 1.308, 1.323, 1.338, 1.354, 1.369, 1.385, _
                                               1.4, 1.415, 1.431, 1.446, 1.462, 1.477, 1.492, 1.508, 1.523, 1.538, 1.554, 1.569, 1.585, 1.6, 1.615}

    ''' <summary>
    ''' Sixteen units, indices 0 to 15. Every loop over the table hard-codes 0 To 15, so adding a
    ''' unit means changing this bound and each loop.
    ''' </summary>
    Private udtUnit(15) As UNIT
    ''' <summary>
    ''' Lower tolerance in watts: a candidate may fall up to 1000 W short of the need, while the
    ''' upper limit is 10 % above the need.
    ''' </summary>
    Private MAX_POWER_DIFF As Integer = 1000
    ''' <summary>
    ''' Speed row index (0 to 4) from the last calculation. The double-click details reuse it, so
    ''' they describe the same speed that filtered the list even if the combo has changed since.
    ''' </summary>
    Private iSpeed As Integer
    ''' <summary>
    ''' Minimum air flow in m³/h from the last calculation: room volume times the chosen
    ''' recirculation rate.
    ''' </summary>
    Private dGlobalRashReq As Double
    ''' <summary>
    ''' Room volume in m³ from the last calculation. The double-click divides unit air flow by it to
    ''' get air changes per hour.
    ''' </summary>
    Private dGlobalVolume As Double
    ''' <summary>
    ''' ΔT correction factor from the last successful range check. It is applied to every catalogue
    ''' power figure, both when filtering and when showing details.
    ''' </summary>
    Private dKoef As Double

    ''' <summary>
    ''' Sets the default combo choices, loads the tab images and fills the unit table. The table has
    ''' to be filled here before any calculation, because cmdCalc_Click and the double-click index
    ''' into it directly.
    ''' </summary>
    Private Sub frmUH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Index 3 of cmbIsol is the one-brick wall case with K = 2 in cmdCalc_Click, and speed
        ' index 2 picks the middle of the five speed rows.
        cmbIsol.SelectedIndex = 3
        cmbVoltage.SelectedIndex = 0
        cmbSpeed.SelectedIndex = 2

        imgTABLow(0) = My.Resources.TAB_Low___00
        imgTABLow(1) = My.Resources.TAB_Low___01
        imgTABDesign(0) = My.Resources.TAB_Design___00
        imgTABDesign(1) = My.Resources.TAB_Design___01
        imgTABTop(0) = My.Resources.TAB_Top___00
        imgTABTop(1) = My.Resources.TAB_Top___01
        imgTABParts(0) = My.Resources.TAB_Parts___00
        imgTABParts(1) = My.Resources.TAB_Parts___01
        imgTABDB(0) = My.Resources.TAB_DB___00
        imgTABDB(1) = My.Resources.TAB_DB___01
        imgTABUnit(0) = My.Resources.TAB_Unit___00
        imgTABUnit(1) = My.Resources.TAB_Unit___01
        imgTABClima(0) = My.Resources.TAB_Clima___00
        imgTABClima(1) = My.Resources.TAB_Clima___01

        ' Each unit gets a fresh five-element row array (0 to 4) before it is filled. Without
        ' this, Properties is Nothing and the assignments below would throw.
        For i = 0 To 15 'Init parameters
            ReDim udtUnit(i).Properties(4)
        Next

        'UH0_12_1
        udtUnit(0).Code = "UNIT0.121"
        ' Units 0 to 7 are single-phase (Phase 1) and units 8 to 15 are three-phase (Phase 3).
        ' Each code ends in its phase digit.
        udtUnit(0).Phase = 1
        ' In every unit, row 4 holds the highest RPM and row 0 the lowest, so the speed index runs
        ' from slowest to fastest, with power rising along with it.
        udtUnit(0).Properties(4).Power = 20.5
        udtUnit(0).Properties(4).RPM = 1390
        udtUnit(0).Properties(4).Rash = 2160
        udtUnit(0).Properties(4).dB = 53
        udtUnit(0).Properties(3).Power = 19.0
        udtUnit(0).Properties(3).RPM = 1230
        udtUnit(0).Properties(3).Rash = 1750
        udtUnit(0).Properties(3).dB = 49
        udtUnit(0).Properties(2).Power = 16.9
        udtUnit(0).Properties(2).RPM = 920
        udtUnit(0).Properties(2).Rash = 1380
        udtUnit(0).Properties(2).dB = 41
        udtUnit(0).Properties(1).Power = 13.8
        udtUnit(0).Properties(1).RPM = 650
        udtUnit(0).Properties(1).Rash = 1000
        udtUnit(0).Properties(1).dB = 34
        udtUnit(0).Properties(0).Power = 10.3
        udtUnit(0).Properties(0).RPM = 490
        udtUnit(0).Properties(0).Rash = 650
        udtUnit(0).Properties(0).dB = 30

        'UH0_13_1
        udtUnit(1).Code = "UNIT0.131"
        udtUnit(1).Phase = 1
        udtUnit(1).Properties(4).Power = 26.1
        udtUnit(1).Properties(4).RPM = 1390
        udtUnit(1).Properties(4).Rash = 1990
        udtUnit(1).Properties(4).dB = 54
        udtUnit(1).Properties(3).Power = 25.2
        udtUnit(1).Properties(3).RPM = 1230
        udtUnit(1).Properties(3).Rash = 1740
        udtUnit(1).Properties(3).dB = 50
        udtUnit(1).Properties(2).Power = 21.8
        udtUnit(1).Properties(2).RPM = 920
        udtUnit(1).Properties(2).Rash = 1290
        udtUnit(1).Properties(2).dB = 42
        udtUnit(1).Properties(1).Power = 15.9
        udtUnit(1).Properties(1).RPM = 650
        udtUnit(1).Properties(1).Rash = 830
        udtUnit(1).Properties(1).dB = 35
        udtUnit(1).Properties(0).Power = 11.9
        udtUnit(1).Properties(0).RPM = 490
        udtUnit(1).Properties(0).Rash = 590
        udtUnit(1).Properties(0).dB = 31

        'UH0_22_1
        udtUnit(2).Code = "UNIT0.221"
        udtUnit(2).Phase = 1
        udtUnit(2).Properties(4).Power = 39.5
        udtUnit(2).Properties(4).RPM = 1330
        udtUnit(2).Properties(4).Rash = 4640
        udtUnit(2).Properties(4).dB = 57
        udtUnit(2).Properties(3).Power = 37.2
        udtUnit(2).Properties(3).RPM = 1130
        udtUnit(2).Properties(3).Rash = 4050
        udtUnit(2).Properties(3).dB = 51
        udtUnit(2).Properties(2).Power = 34.3
        udtUnit(2).Properties(2).RPM = 910
        udtUnit(2).Properties(2).Rash = 3400
        udtUnit(2).Properties(2).dB = 44
        udtUnit(2).Properties(1).Power = 28.3
        udtUnit(2).Properties(1).RPM = 680
        udtUnit(2).Properties(1).Rash = 2320
        udtUnit(2).Properties(1).dB = 37
        udtUnit(2).Properties(0).Power = 23.3
        udtUnit(2).Properties(0).RPM = 500
        udtUnit(2).Properties(0).Rash = 1580
        udtUnit(2).Properties(0).dB = 32

        'UH0_23_1
        udtUnit(3).Code = "UNIT0.231"
        udtUnit(3).Phase = 1
        udtUnit(3).Properties(4).Power = 47.7
        udtUnit(3).Properties(4).RPM = 1330
        udtUnit(3).Properties(4).Rash = 4400
        udtUnit(3).Properties(4).dB = 59
        udtUnit(3).Properties(3).Power = 45.0
        udtUnit(3).Properties(3).RPM = 1130
        udtUnit(3).Properties(3).Rash = 3710
        udtUnit(3).Properties(3).dB = 53
        udtUnit(3).Properties(2).Power = 40.4
        udtUnit(3).Properties(2).RPM = 910
        udtUnit(3).Properties(2).Rash = 2940
        udtUnit(3).Properties(2).dB = 46
        udtUnit(3).Properties(1).Power = 33.7
        udtUnit(3).Properties(1).RPM = 680
        udtUnit(3).Properties(1).Rash = 2100
        udtUnit(3).Properties(1).dB = 39
        udtUnit(3).Properties(0).Power = 27.6
        udtUnit(3).Properties(0).RPM = 500
        udtUnit(3).Properties(0).Rash = 1480
        udtUnit(3).Properties(0).dB = 34

        'UH0_32_1
        udtUnit(4).Code = "UNIT0.321"
        udtUnit(4).Phase = 1
        udtUnit(4).Properties(4).Power = 52.3
        udtUnit(4).Properties(4).RPM = 910
        udtUnit(4).Properties(4).Rash = 6030
        udtUnit(4).Properties(4).dB = 52
        udtUnit(4).Properties(3).Power = 51.0
        udtUnit(4).Properties(3).RPM = 710
        udtUnit(4).Properties(3).Rash = 5600
        udtUnit(4).Properties(3).dB = 44
        udtUnit(4).Properties(2).Power = 46.8
        udtUnit(4).Properties(2).RPM = 520
        udtUnit(4).Properties(2).Rash = 4580
        udtUnit(4).Properties(2).dB = 37
        udtUnit(4).Properties(1).Power = 37.8
        udtUnit(4).Properties(1).RPM = 380
        udtUnit(4).Properties(1).Rash = 3060
        udtUnit(4).Properties(1).dB = 32
        udtUnit(4).Properties(0).Power = 29.3
        udtUnit(4).Properties(0).RPM = 290
        udtUnit(4).Properties(0).Rash = 1950
        udtUnit(4).Properties(0).dB = 28

        'UH0_33_1
        udtUnit(5).Code = "UNIT0.331"
        udtUnit(5).Phase = 1
        udtUnit(5).Properties(4).Power = 67.3
        udtUnit(5).Properties(4).RPM = 910
        udtUnit(5).Properties(4).Rash = 5500
        udtUnit(5).Properties(4).dB = 54
        udtUnit(5).Properties(3).Power = 58.2
        udtUnit(5).Properties(3).RPM = 710
        udtUnit(5).Properties(3).Rash = 4130
        udtUnit(5).Properties(3).dB = 46
        udtUnit(5).Properties(2).Power = 46.3
        udtUnit(5).Properties(2).RPM = 520
        udtUnit(5).Properties(2).Rash = 2860
        udtUnit(5).Properties(2).dB = 38
        udtUnit(5).Properties(1).Power = 36.3
        udtUnit(5).Properties(1).RPM = 380
        udtUnit(5).Properties(1).Rash = 2010
        udtUnit(5).Properties(1).dB = 33
        udtUnit(5).Properties(0).Power = 32.3
        udtUnit(5).Properties(0).RPM = 290
        udtUnit(5).Properties(0).Rash = 1700
        udtUnit(5).Properties(0).dB = 29

        'UH0_42_1
        udtUnit(6).Code = "UNIT0.421"
        udtUnit(6).Phase = 1
        udtUnit(6).Properties(4).Power = 84.8
        udtUnit(6).Properties(4).RPM = 850
        udtUnit(6).Properties(4).Rash = 9010
        udtUnit(6).Properties(4).dB = 57
        udtUnit(6).Properties(3).Power = 69.6
        udtUnit(6).Properties(3).RPM = 620
        udtUnit(6).Properties(3).Rash = 6760
        udtUnit(6).Properties(3).dB = 48
        udtUnit(6).Properties(2).Power = 57.5
        udtUnit(6).Properties(2).RPM = 460
        udtUnit(6).Properties(2).Rash = 5030
        udtUnit(6).Properties(2).dB = 42
        udtUnit(6).Properties(1).Power = 45.6
        udtUnit(6).Properties(1).RPM = 340
        udtUnit(6).Properties(1).Rash = 3380
        udtUnit(6).Properties(1).dB = 38
        udtUnit(6).Properties(0).Power = 38.6
        udtUnit(6).Properties(0).RPM = 250
        udtUnit(6).Properties(0).Rash = 2430
        udtUnit(6).Properties(0).dB = 34

        'UH0_43_1
        udtUnit(7).Code = "UNIT0.431"
        udtUnit(7).Phase = 1
        udtUnit(7).Properties(4).Power = 102.2
        udtUnit(7).Properties(4).RPM = 850
        udtUnit(7).Properties(4).Rash = 8290
        udtUnit(7).Properties(4).dB = 58
        udtUnit(7).Properties(3).Power = 85.0
        udtUnit(7).Properties(3).RPM = 620
        udtUnit(7).Properties(3).Rash = 6060
        udtUnit(7).Properties(3).dB = 49
        udtUnit(7).Properties(2).Power = 69.7
        udtUnit(7).Properties(2).RPM = 460
        udtUnit(7).Properties(2).Rash = 4460
        udtUnit(7).Properties(2).dB = 44
        udtUnit(7).Properties(1).Power = 54.0
        udtUnit(7).Properties(1).RPM = 340
        udtUnit(7).Properties(1).Rash = 3030
        udtUnit(7).Properties(1).dB = 39
        udtUnit(7).Properties(0).Power = 41.9
        udtUnit(7).Properties(0).RPM = 250
        udtUnit(7).Properties(0).Rash = 2040
        udtUnit(7).Properties(0).dB = 36

        'UH0_12_3
        udtUnit(8).Code = "UNIT0.123"
        ' Three-phase units start here. This one repeats the power and air flow figures of unit 0,
        ' but at different fan speeds.
        udtUnit(8).Phase = 3
        udtUnit(8).Properties(4).Power = 20.5
        udtUnit(8).Properties(4).RPM = 1360
        udtUnit(8).Properties(4).Rash = 2190
        udtUnit(8).Properties(4).dB = 52
        udtUnit(8).Properties(3).Power = 19.0
        udtUnit(8).Properties(3).RPM = 1090
        udtUnit(8).Properties(3).Rash = 1750
        udtUnit(8).Properties(3).dB = 45
        udtUnit(8).Properties(2).Power = 16.9
        udtUnit(8).Properties(2).RPM = 900
        udtUnit(8).Properties(2).Rash = 1380
        udtUnit(8).Properties(2).dB = 40
        udtUnit(8).Properties(1).Power = 13.8
        udtUnit(8).Properties(1).RPM = 710
        udtUnit(8).Properties(1).Rash = 1000
        udtUnit(8).Properties(1).dB = 35
        udtUnit(8).Properties(0).Power = 10.3
        udtUnit(8).Properties(0).RPM = 450
        udtUnit(8).Properties(0).Rash = 650
        udtUnit(8).Properties(0).dB = 29

        'UH0_13_3
        udtUnit(9).Code = "UNIT0.133"
        udtUnit(9).Phase = 3
        udtUnit(9).Properties(4).Power = 26.1
        udtUnit(9).Properties(4).RPM = 1360
        udtUnit(9).Properties(4).Rash = 1990
        udtUnit(9).Properties(4).dB = 53
        udtUnit(9).Properties(3).Power = 24.1
        udtUnit(9).Properties(3).RPM = 1090
        udtUnit(9).Properties(3).Rash = 1570
        udtUnit(9).Properties(3).dB = 46
        udtUnit(9).Properties(2).Power = 21.8
        udtUnit(9).Properties(2).RPM = 900
        udtUnit(9).Properties(2).Rash = 1290
        udtUnit(9).Properties(2).dB = 41
        udtUnit(9).Properties(1).Power = 17.4
        udtUnit(9).Properties(1).RPM = 710
        udtUnit(9).Properties(1).Rash = 930
        udtUnit(9).Properties(1).dB = 36
        udtUnit(9).Properties(0).Power = 11.5
        udtUnit(9).Properties(0).RPM = 450
        udtUnit(9).Properties(0).Rash = 570
        udtUnit(9).Properties(0).dB = 30

        'UH0_22_3
        udtUnit(10).Code = "UNIT0.223"
        udtUnit(10).Phase = 3
        udtUnit(10).Properties(4).Power = 40.1
        udtUnit(10).Properties(4).RPM = 1390
        udtUnit(10).Properties(4).Rash = 4820
        udtUnit(10).Properties(4).dB = 58
        udtUnit(10).Properties(3).Power = 36.6
        udtUnit(10).Properties(3).RPM = 1100
        udtUnit(10).Properties(3).Rash = 3900
        udtUnit(10).Properties(3).dB = 50
        udtUnit(10).Properties(2).Power = 32.3
        udtUnit(10).Properties(2).RPM = 870
        udtUnit(10).Properties(2).Rash = 3000
        udtUnit(10).Properties(2).dB = 43
        udtUnit(10).Properties(1).Power = 28.0
        udtUnit(10).Properties(1).RPM = 660
        udtUnit(10).Properties(1).Rash = 2280
        udtUnit(10).Properties(1).dB = 36
        udtUnit(10).Properties(0).Power = 21.4
        udtUnit(10).Properties(0).RPM = 410
        udtUnit(10).Properties(0).Rash = 1320
        udtUnit(10).Properties(0).dB = 29

        'UH0_23_3
        udtUnit(11).Code = "UNIT0.233"
        udtUnit(11).Phase = 3
        udtUnit(11).Properties(4).Power = 47.7
        udtUnit(11).Properties(4).RPM = 1390
        udtUnit(11).Properties(4).Rash = 4400
        udtUnit(11).Properties(4).dB = 59
        udtUnit(11).Properties(3).Power = 43.7
        udtUnit(11).Properties(3).RPM = 1100
        udtUnit(11).Properties(3).Rash = 3460
        udtUnit(11).Properties(3).dB = 52
        udtUnit(11).Properties(2).Power = 38.3
        udtUnit(11).Properties(2).RPM = 870
        udtUnit(11).Properties(2).Rash = 2650
        udtUnit(11).Properties(2).dB = 45
        udtUnit(11).Properties(1).Power = 32.4
        udtUnit(11).Properties(1).RPM = 660
        udtUnit(11).Properties(1).Rash = 1960
        udtUnit(11).Properties(1).dB = 39
        udtUnit(11).Properties(0).Power = 23.6
        udtUnit(11).Properties(0).RPM = 410
        udtUnit(11).Properties(0).Rash = 1130
        udtUnit(11).Properties(0).dB = 31

        'UH0_32_3
        udtUnit(12).Code = "UNIT0.323"
        udtUnit(12).Phase = 3
        udtUnit(12).Properties(4).Power = 51.6
        udtUnit(12).Properties(4).RPM = 910
        udtUnit(12).Properties(4).Rash = 5790
        udtUnit(12).Properties(4).dB = 52
        udtUnit(12).Properties(3).Power = 45.7
        udtUnit(12).Properties(3).RPM = 700
        udtUnit(12).Properties(3).Rash = 4350
        udtUnit(12).Properties(3).dB = 44
        udtUnit(12).Properties(2).Power = 38.7
        udtUnit(12).Properties(2).RPM = 530
        udtUnit(12).Properties(2).Rash = 3190
        udtUnit(12).Properties(2).dB = 37
        udtUnit(12).Properties(1).Power = 32.9
        udtUnit(12).Properties(1).RPM = 400
        udtUnit(12).Properties(1).Rash = 2390
        udtUnit(12).Properties(1).dB = 33
        udtUnit(12).Properties(0).Power = 23.6
        udtUnit(12).Properties(0).RPM = 250
        udtUnit(12).Properties(0).Rash = 1330
        udtUnit(12).Properties(0).dB = 27

        'UH0_33_3
        udtUnit(13).Code = "UNIT0.333"
        udtUnit(13).Phase = 3
        udtUnit(13).Properties(4).Power = 66.1
        udtUnit(13).Properties(4).RPM = 910
        udtUnit(13).Properties(4).Rash = 5270
        udtUnit(13).Properties(4).dB = 54
        udtUnit(13).Properties(3).Power = 55.7
        udtUnit(13).Properties(3).RPM = 680
        udtUnit(13).Properties(3).Rash = 3830
        udtUnit(13).Properties(3).dB = 45
        udtUnit(13).Properties(2).Power = 46.1
        udtUnit(13).Properties(2).RPM = 510
        udtUnit(13).Properties(2).Rash = 2840
        udtUnit(13).Properties(2).dB = 38
        udtUnit(13).Properties(1).Power = 37.4
        udtUnit(13).Properties(1).RPM = 400
        udtUnit(13).Properties(1).Rash = 2100
        udtUnit(13).Properties(1).dB = 34
        udtUnit(13).Properties(0).Power = 24.9
        udtUnit(13).Properties(0).RPM = 250
        udtUnit(13).Properties(0).Rash = 1170
        udtUnit(13).Properties(0).dB = 28

        'UH0_42_3
        udtUnit(14).Code = "UNIT0.423"
        udtUnit(14).Phase = 3
        udtUnit(14).Properties(4).Power = 91.3
        udtUnit(14).Properties(4).RPM = 890
        udtUnit(14).Properties(4).Rash = 10010
        udtUnit(14).Properties(4).dB = 58
        udtUnit(14).Properties(3).Power = 77.1
        udtUnit(14).Properties(3).RPM = 660
        udtUnit(14).Properties(3).Rash = 7860
        udtUnit(14).Properties(3).dB = 50
        udtUnit(14).Properties(2).Power = 67.7
        udtUnit(14).Properties(2).RPM = 520
        udtUnit(14).Properties(2).Rash = 6470
        udtUnit(14).Properties(2).dB = 45
        udtUnit(14).Properties(1).Power = 58.0
        udtUnit(14).Properties(1).RPM = 410
        udtUnit(14).Properties(1).Rash = 5090
        udtUnit(14).Properties(1).dB = 40
        udtUnit(14).Properties(0).Power = 46.2
        udtUnit(14).Properties(0).RPM = 260
        udtUnit(14).Properties(0).Rash = 3450
        udtUnit(14).Properties(0).dB = 35

        'UH0_43_3
        udtUnit(15).Code = "UNIT0.433"
        udtUnit(15).Phase = 3
        udtUnit(15).Properties(4).Power = 106.4
        udtUnit(15).Properties(4).RPM = 890
        udtUnit(15).Properties(4).Rash = 8960
        udtUnit(15).Properties(4).dB = 59
        udtUnit(15).Properties(3).Power = 89.3
        udtUnit(15).Properties(3).RPM = 660
        udtUnit(15).Properties(3).Rash = 6560
        udtUnit(15).Properties(3).dB = 51
        udtUnit(15).Properties(2).Power = 76.9
        udtUnit(15).Properties(2).RPM = 520
        udtUnit(15).Properties(2).Rash = 5180
        udtUnit(15).Properties(2).dB = 46
        udtUnit(15).Properties(1).Power = 66.4
        udtUnit(15).Properties(1).RPM = 410
        udtUnit(15).Properties(1).Rash = 4140
        udtUnit(15).Properties(1).dB = 42
        udtUnit(15).Properties(0).Power = 53.9
        udtUnit(15).Properties(0).RPM = 260
        udtUnit(15).Properties(0).Rash = 3020
        udtUnit(15).Properties(0).dB = 36

    End Sub

    ''' <summary>
    ''' Rebuilds the recirculation choices whenever the height or either water temperature text
    ''' changes, although only the height is read. Each rebuild resets the selection to the first
    ''' item, 2.0, so any previous choice is lost.
    ''' </summary>
    Private Sub txtH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTepOut.TextChanged, txtTepIn.TextChanged, txtHeight.TextChanged
        Dim H As Double
        ' Val stops at the first character it cannot parse and uses a period as the decimal sign.
        ' So "5,5" reads as 5, and non-numeric text reads as 0, which falls into the under-6
        ' branch.
        H = Val(txtHeight.Text)
        cmbRecycle.Items.Clear()
        ' Rooms under 6 m high get five rates. From 6 m up, an extra 3.0 option is inserted,
        ' giving six.
        If H < 6 Then
            cmbRecycle.Items.Add("2.0 - производственное помещение (без работающих людей)")
            cmbRecycle.Items.Add("2.5 - производственное помещение (без работающих людей)")
            cmbRecycle.Items.Add("4.0 - производственное помещение (с работающими людьми)")
            cmbRecycle.Items.Add("4.5 - производственное помещение (с работающими людьми)")
            cmbRecycle.Items.Add("5.0 - производственное помещение (с работающими людьми)")
        Else
            cmbRecycle.Items.Add("2.0 - производственное помещение (без работающих людей)")
            cmbRecycle.Items.Add("2.5 - производственное помещение (без работающих людей)")
            cmbRecycle.Items.Add("3.0 - производственное помещение (без работающих людей)")
            cmbRecycle.Items.Add("4.0 - производственное помещение (с работающими людьми)")
            cmbRecycle.Items.Add("4.5 - производственное помещение (с работающими людьми)")
            cmbRecycle.Items.Add("5.0 - производственное помещение (с работающими людьми)")
        End If
        ' cmdCalc_Click reads the first three characters of the selected text as the rate, so
        ' every item must start with a three-character number such as "2.5".
        cmbRecycle.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Checks the inputs, builds the room report in sRec, and fills lstModels with units whose
    ''' corrected power at the chosen speed falls in the accepted window. It also sets the form
    ''' fields that the double-click reads.
    ''' </summary>
    Private Sub cmdCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalc.Click
        ' dTepLoss and dSpecPot are reused below for several unrelated values (temperature
        ' differences, the K value, heat loss), so read each use from its latest assignment.
        Dim dTempIn, dTempOut, dTempReq, dTempEnv, dV, dL, dW, dH, _
        dVolume, dRash, dRashReq, dTepNeed, dTepLoss, dSpecPot As Double
        Dim iNom, iDT, i As Integer
        Dim sRec, sTemp As String
        Dim iPhase As Integer

        'Get parameters

        'Length
        dL = Val(txtLength.Text)
        ' Each check shows a warning, moves focus to the bad field and stops before the list and
        ' details are cleared, so the earlier results stay on screen.
        If dL <= 0 Then
            MsgBox("Недопустимые значения параметра: длина помещения", vbExclamation, "Внимание!")
            txtLength.Focus()
            Exit Sub
        End If

        'Width
        dW = Val(txtWidth.Text)
        If dW <= 0 Then
            MsgBox("Недопустимые значения параметра: ширина помещения", vbExclamation, "Внимание!")
            txtWidth.Focus()
            Exit Sub
        End If

        'Height
        dH = Val(txtHeight.Text)
        If dH <= 0 Then
            MsgBox("Недопустимые значения параметра: высота помещения", vbExclamation, "Внимание!")
            txtHeight.Focus()
            Exit Sub
        End If

        'Required Temperature
        dTempReq = Val(txtTempReq.Text)
        If dTempReq <= 0 Then
            MsgBox("Недопустимые значения параметра: желаемая температура в помещении", vbExclamation, "Внимание!")
            txtTempReq.Focus()
            Exit Sub
        End If

        'External Temperature by SNIP
        dTempEnv = Val(txtTempEnv.Text)
        ' Only an exact zero is rejected here, so negative outdoor temperatures pass. Non-numeric
        ' text also reads as 0 through Val and is caught.
        If dTempEnv = 0 Then
            MsgBox("Недопустимые значения параметра: температура снаружи помещения", vbExclamation, "Внимание!")
            txtTempEnv.Focus()
            Exit Sub
        End If

        'Input Temperature
        dTempIn = Val(txtTepIn.Text)
        If dTempIn <= 0 Then
            MsgBox("Недопустимые значения параметра: температура теплоносителя на входе", vbExclamation, "Внимание!")
            txtTepIn.Focus()
            Exit Sub
        End If

        'Output Temperature
        dTempOut = Val(txtTepOut.Text)
        If dTempOut <= 0 Then
            MsgBox("Недопустимые значения параметра: температура теплоносителя на выходе", vbExclamation, "Внимание!")
            txtTepOut.Focus()
            Exit Sub
        End If

        'Calculations

        'Get Recycle
        sRec = cmbRecycle.Text
        ' The rate is the leading number of the chosen item; for example, "2.5 - ..." gives 2.5.
        dV = Val(Microsoft.VisualBasic.Left(sRec, 3))

        'Objects init
        lstModels.Items.Clear()
        txtParams.Text = Nothing

        'Get Characteristics
        'Voltage / Phase
        Select Case cmbVoltage.SelectedIndex
            ' Index 0 leaves iPhase at 0, which the filter treats as any phase. Index 1 keeps
            ' single-phase units, and index 2 maps to 3 for three-phase units. With no selection,
            ' iPhase keeps its default of 0.
            Case 0
                iPhase = 0
            Case 1
                iPhase = 1
            Case 2
                iPhase = 3
        End Select
        ' Used directly as the Properties index, so the speed combo must have a selection from 0
        ' to 4; any other index is out of range for the five rows.
        iSpeed = cmbSpeed.SelectedIndex

        'Prepare Calc
        'Unit And Room Parameters

        'Volume
        dVolume = dL * dW * dH
        ' Assigning the rounded Double to a String formats it with the current culture's decimal
        ' sign. Example: a 10 × 6 × 4 room gives 240 m³, which is also kept in dGlobalVolume.
        sTemp = Math.Round(dVolume, 2)
        ' sRec switches here from holding the recirculation text to holding the report. The report
        ' is built line by line and shown only at the end.
        sRec = "Объем помещения: " & sTemp & " м^3" & vbCrLf
        dGlobalVolume = dVolume

        'Temperature Delta
        dTepLoss = dTempReq - dTempEnv
        ' This room-minus-outdoor difference is only reported. The heat loss step below recomputes
        ' it from the two fields.
        sTemp = Math.Round(dTepLoss, 2)
        sRec = sRec & "Разница температур: " & sTemp & " °C" & vbCrLf

        'Unit Temperature Delta
        dTepLoss = (dTempIn + dTempOut) / 2 - dTempReq
        ' Mean water temperature minus room temperature; for example, inlet 90 and outlet 70 with
        ' 18 in the room give 80 − 18 = 62.
        sTemp = Math.Round(dTepLoss, 2)
        sRec = sRec & "Температурный напор (дельта Т): " & sTemp & " °C" & vbCrLf
        ' CInt rounds halves to even, so a difference of 62.5 becomes 62 and 63.5 becomes 64
        ' before the table lookup.
        iDT = CInt(Math.Round(dTepLoss, 2))
        ' The accepted range 30 to 105 matches the 76 entries of dDelta; outside it, the lookup
        ' would run past the table. On this exit, dKoef keeps the value from the previous
        ' calculation.
        If iDT < 30 Or iDT > 105 Then
            MsgBox("Недопустимые величины температур теплоносителя")
            txtResults.Text = Nothing
            txtTepIn.Focus()
            Exit Sub
        Else
            ' At 65 the factor is set to 1 and no coefficient line is added to the report. Any
            ' other difference reads dDelta(iDT − 30); for example, 62 gives dDelta(32) = 0.954.
            If iDT = 65 Then
                dKoef = 1
            Else
                dKoef = dDelta(iDT - 30)
                sTemp = Math.Round(dKoef, 4)
                sRec = sRec & "Коэффициент приведения к дельта Т = 65: " & sTemp & vbCrLf
            End If
        End If

        'Specific Pottential
        Select Case cmbIsol.SelectedIndex
            ' Each case sets a wall heat transfer coefficient K, named in the case comments, and
            ' applies the same formula: 1.1 × (K × perimeter / floor area + 2 / height). With no
            ' selection, dSpecPot stays 0, so the heat loss below also becomes 0.
            Case 0 'K = 4.5 (Бетон 12см)
                dTepLoss = 4.5
                ' Example with K = 2 and a 10 × 6 × 4 room: 2 × 2 × 16 / 60 = 1.067, plus 2 / 4 =
                ' 0.5, times 1.1 gives about 1.723 W/m³·°C.
                dSpecPot = 1.1 * (dTepLoss * 2 * (dL + dW) / (dL * dW) + 2 / dH)
            Case 1 'K = 3.5 (Бетон 25см)
                dTepLoss = 3.5
                dSpecPot = 1.1 * (dTepLoss * 2 * (dL + dW) / (dL * dW) + 2 / dH)
            Case 2 'K = 3.0 (Керамзит-бетон 17см)
                dTepLoss = 3
                dSpecPot = 1.1 * (dTepLoss * 2 * (dL + dW) / (dL * dW) + 2 / dH)
            Case 3 'K = 2 (Кладка в 1 кирпич)
                dTepLoss = 2
                dSpecPot = 1.1 * (dTepLoss * 2 * (dL + dW) / (dL * dW) + 2 / dH)
            Case 4 'K = 1.5 (Кладка в 1.5 кирпича)
                dTepLoss = 1.5
                dSpecPot = 1.1 * (dTepLoss * 2 * (dL + dW) / (dL * dW) + 2 / dH)
            Case 5 'K = 1 (Минвата 5см)
                dTepLoss = 1
                dSpecPot = 1.1 * (dTepLoss * 2 * (dL + dW) / (dL * dW) + 2 / dH)
            Case 6 'K = 0.5 (Пенополиуретан 10см)
                dTepLoss = 0.5
                dSpecPot = 1.1 * (dTepLoss * 2 * (dL + dW) / (dL * dW) + 2 / dH)
        End Select
        sTemp = Math.Round(dSpecPot, 2)
        sRec = sRec & "Удельная тепловая характеристика помещения: " & sTemp & " Вт/м^3*°C" & vbCrLf

        'Heat loss
        dTepLoss = 1.163 * dSpecPot * dGlobalVolume * (dTempReq - dTempEnv)
        ' Heat loss in watts is 1.163 × specific characteristic × volume × (room − outdoor). With
        ' the example above, 18 °C inside and −25 °C outside give 1.163 × 1.723 × 240 × 43 ≈ 20
        ' 684 W, reported as 20.68 kW.
        sTemp = Math.Round(dTepLoss / 1000, 2)
        sRec = sRec & "Теплопотери помещения: " & sTemp & " кВт" & vbCrLf

        'Ventilation loss
        dSpecPot = 0.36053 * dGlobalVolume * (dTempReq - dTempEnv)
        sTemp = Math.Round(dSpecPot / 1000, 2)

        dSpecPot = 0 'OFF ventilation losses for windows
        dTepLoss = dTepLoss + dSpecPot

        'Heat power need
        dTepNeed = dTepLoss
        ' dTepNeed is the heat loss in watts and is the target every candidate is compared with.
        ' The report also gives it per floor area; for example, 20 684 / 60 ≈ 344.74 W/m².
        sTemp = Math.Round(dTepNeed / 1000, 2)
        sRec = sRec & "Требуемая мощность прибора(ов): " & sTemp & " кВт. (" & Math.Round(dTepLoss / (dW * dL), 2) & " Вт/м^2)" & vbCrLf

        'Recycle Calc
        dSpecPot = dGlobalVolume * dV 'Расчитываем расход, затем воздухообмен будем расчитывать для каждого конкретного прибора
        ' Example: 240 m³ at a rate of 2.0 gives 480 m³/h.
        sTemp = Math.Round(dSpecPot, 2)
        sRec = sRec & "Рециркуляция воздуха (min): " & sTemp & " м^3/час"
        dGlobalRashReq = dSpecPot

        'Build select grid
        iNom = 0 'Marker - found anything

        ' iNom stays 0 until an entry is added. It decides whether the multi-unit search runs and
        ' whether the no-match message is shown.
        For i = 0 To 15
            ' Phase 0 accepts every unit; otherwise only units whose Phase equals the chosen one
            ' pass.
            If iPhase = 0 Or udtUnit(i).Phase = iPhase Then
                ' A unit qualifies when power × 1000 × dKoef lies strictly between need − 1000 W
                ' and need × 1.1. With a need of 20 684 W, speed index 2 and dKoef 1, the window
                ' is 19 684 to 22 752 W, so the 21.8 kW units UNIT0.131 and UNIT0.133 are listed.
                If (udtUnit(i).Properties(iSpeed).Power * 1000 * dKoef > (dTepNeed - MAX_POWER_DIFF)) And (udtUnit(i).Properties(iSpeed).Power * 1000 * dKoef < dTepNeed * 1.1) Then
                    lstModels.Items.Add(udtUnit(i).Code)
                    iNom = 1
                End If
            End If
        Next

        'Multi Models
        If iNom = 0 Then
            ' Runs only when no single unit fits. It tries every count from 2 to 1000 for every
            ' unit against the same window, so one unit can appear with several counts, and
            ' entries are ordered by count first.
            For iCount As Integer = 2 To 1000
                For i = 0 To 15
                    If iPhase = 0 Or udtUnit(i).Phase = iPhase Then
                        ' Example: with a need of 60 000 W at speed index 2 and dKoef 1, no single
                        ' unit fits. However, UNIT0.223 x 2 (64.6 kW) and UNIT0.131 x 3 (65.4 kW)
                        ' both fall inside 59 000 to 66 000 W.
                        If (udtUnit(i).Properties(iSpeed).Power * 1000 * iCount * dKoef > (dTepNeed - MAX_POWER_DIFF)) And (udtUnit(i).Properties(iSpeed).Power * 1000 * iCount * dKoef < dTepNeed * 1.1) Then
                            ' The double-click handler splits entries on the " x " separator
                            ' written here, so both places must keep the same format.
                            sTemp = Format(iCount, "0")
                            lstModels.Items.Add(udtUnit(i).Code & " x " & sTemp)
                            iNom = 1
                        End If
                    End If
                Next
            Next
        End If

        ' This message goes to txtParams, the same box the double-click fills, while the room
        ' report still goes to txtResults below.
        If iNom = 0 Then
            txtParams.Text = "Подходящих вариантов не найдено" & vbCrLf & "Попробуйте изменить скорость вращения вентилятора"
        End If
        ' The results text is written only here. An early exit on the water temperature check
        ' clears the results, as the model list has already been cleared above.
        txtResults.Text = sRec 'Display Results
    End Sub

    ''' <summary>
    ''' Shows details and prices for the picked list entry, using iSpeed, dKoef and dGlobalVolume
    ''' left by the last cmdCalc_Click. Only that handler fills the list, so the entry and these
    ''' fields come from the same calculation.
    ''' </summary>
    Private Sub lstModels_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstModels.MouseDoubleClick


        Dim sCode As String
        Dim sTemp As String
        Dim iMult As Integer
        Dim sParam As String
        Dim sTotal As String
        Dim iNom As Integer
        Dim dTotal As Double
        Dim dbFound As DBFields
        Dim dRash As Double
        Dim dPrice As Double
        Dim dPriceM As Double

        ' With no selection the index is −1 and the handler does nothing.
        If lstModels.SelectedIndex < 0 Then Exit Sub
        sTemp = (lstModels.Items(lstModels.SelectedIndex).ToString)
        ' IndexOf is zero-based while Left and Mid are one-based. For "UNIT0.223 x 2" the
        ' separator is at 9, so Left takes the 9-character code, Mid from position 12 returns "
        ' 2", and Val reads that as 2.
        iNom = sTemp.IndexOf(" x ")
        If iNom > 0 Then
            sCode = Microsoft.VisualBasic.Left(sTemp, iNom)
            iNom = iNom + 3
            sTemp = Microsoft.VisualBasic.Mid(sTemp, iNom)
            iMult = Val(sTemp)
        Else
            iMult = 1
            sCode = sTemp
        End If

        ' The code is matched against the table as an exact string. The first match builds the
        ' text and exits; if nothing matches, txtParams is left unchanged.
        For i = 0 To 15
            If udtUnit(i).Code = sCode Then 'Found Unit
                ' Entries with a count get the combined report with totals; plain entries get the
                ' shorter single-unit report.
                If iMult > 1 Then 'Common Params

                    'Total Units
                    sParam = Format(iMult, "0")
                    sTemp = "Общее количество приборов: " & sParam & vbCrLf

                    'Voltage
                    If udtUnit(i).Phase = 1 Then sParam = "220/230 В (однофазные)" Else sParam = "400 В (трехфазные)"
                    sTemp = sTemp & "Напряжение: " & sParam & vbCrLf

                    'One Unit Power
                    sParam = Format(udtUnit(i).Properties(iSpeed).Power * dKoef, "0.00")
                    sTotal = Format(udtUnit(i).Properties(iSpeed).Power * iMult * dKoef, "0.00")
                    sTemp = sTemp & "Мощность одного прибора на выбранной скорости: " & sParam & " кВт" & vbCrLf

                    'Total Power
                    sTemp = sTemp & "Совокупная мощность приборов на выбранной скорости: " & sTotal & " кВт" & vbCrLf

                    'RPM
                    sParam = Format(udtUnit(i).Properties(iSpeed).RPM, "0")
                    sTemp = sTemp & "Частота вращения вентилятора: " & sParam & " оборотов в минуту" & vbCrLf

                    'One Unit Rash
                    sParam = Format(udtUnit(i).Properties(iSpeed).Rash, "0")
                    sTemp = sTemp & "Расход воздуха, обеспечиваемый одним прибором: " & sParam & " м^3/час" & vbCrLf

                    'Total Rash
                    sParam = Format((udtUnit(i).Properties(iSpeed).Rash) * iMult, "0")
                    sTemp = sTemp & "Совокупный расход воздуха: " & sParam & " м^3/час" & vbCrLf

                    'Total RashRATE    
                    dTotal = (udtUnit(i).Properties(iSpeed).Rash) * iMult / dGlobalVolume
                    ' Air changes per hour for all units together, combined flow divided by room
                    ' volume; for example, 2 × 3000 / 240 = 25.
                    sParam = Math.Round(dTotal, 2)
                    sTemp = sTemp & "Общий обеспечиваемый уровень рециркуляции воздуха: " & sParam & vbCrLf

                    'DB
                    sParam = Math.Round((udtUnit(i).Properties(iSpeed).dB), 2)
                    sTemp = sTemp & "Уровень шума: " & sParam & " дБА" & vbCrLf

                    'Prices
                    sTemp = sTemp & "Цена одного тепловентилятора (стандартная версия - UNIT): "
                    ' The standard code is looked up first. A returned record whose sCode compares
                    ' equal to Nothing is treated as not found.
                    dbFound = FindAccessDBCode(sCode)
                    If dbFound.sCode <> Nothing Then
                        ' Prices are rounded to one decimal, then printed with two decimals and
                        ' digit grouping; for example, 1234.56 becomes 1234.6 and prints as
                        ' 1,234.60 under a culture that groups with commas.
                        dPrice = Math.Round(dbFound.dFullPrice, 1)
                        sTemp = sTemp & FormatNumber(dPrice, 2, , , TriState.True)
                    Else
                        ' NaN marks a missing price, so the matching total below is also NaN and
                        ' prints the not-found text instead of a number.
                        dPrice = Double.NaN
                        sTemp = sTemp & "код не найден в базе!"
                    End If
                    sTemp = sTemp & " €" & vbCrLf
                    sTemp = sTemp & "Цена одного тепловентилятора (модулирующая версия - UNIM): "
                    ' The modulating version's code is formed by replacing "T0" with "M0"; for
                    ' example, "UNIT0.223" becomes "UNIM0.223".
                    dbFound = FindAccessDBCode(sCode.Replace("T0", "M0"))
                    If dbFound.sCode <> Nothing Then
                        dPriceM = Math.Round(dbFound.dFullPrice, 1)
                        sTemp = sTemp & FormatNumber(dPriceM, 2, , , TriState.True)
                    Else
                        dPriceM = Double.NaN
                        sTemp = sTemp & "код не найден в базе!"
                    End If
                    sTemp = sTemp & " €" & vbCrLf

                    'Total Prices
                    dTotal = dPrice * iMult
                    ' Each total is the single price times the count, checked for NaN separately,
                    ' so a missing standard price does not hide the modulating total.
                    If Double.IsNaN(dTotal) Then sParam = "код не найден в базе!" Else sParam = FormatNumber(dTotal, 2, , , TriState.True)
                    sTemp = sTemp & "Общая стоимость всех приборов (стандартная версия - UNIT): " & sParam & " €" & vbCrLf
                    dTotal = dPriceM * iMult
                    If Double.IsNaN(dTotal) Then sParam = "код не найден в базе!" Else sParam = FormatNumber(dTotal, 2, , , TriState.True)
                    sTemp = sTemp & "Общая стоимость всех приборов (модулирующая версия - UNIM): " & sParam & " €"
                Else
                    'options
                    'Voltage
                    If udtUnit(i).Phase = 1 Then sParam = "220/230 В (однофазный)" Else sParam = "400 В (трехфазный)"
                    sTemp = "Напряжение: " & sParam & vbCrLf

                    'One Unit Power
                    sParam = Format(udtUnit(i).Properties(iSpeed).Power * dKoef, "0.00")
                    sTemp = sTemp & "Мощность на выбранной скорости: " & sParam & " кВт" & vbCrLf

                    'RPM
                    sParam = Format(udtUnit(i).Properties(iSpeed).RPM, "0")
                    sTemp = sTemp & "Оборотов вентилятора в минуту: " & sParam & vbCrLf

                    'Rash
                    sParam = Format(udtUnit(i).Properties(iSpeed).Rash, "0")
                    sTemp = sTemp & "Расход воздуха: " & sParam & " м^3/час" & vbCrLf

                    'RashRATE
                    dRash = (udtUnit(i).Properties(iSpeed).Rash) / dGlobalVolume
                    ' Single-unit air change rate; for example, 3000 / 240 = 12.5.
                    sParam = Math.Round(dRash, 2)
                    sTemp = sTemp & "Обеспечиваемый уровень рециркуляции воздуха: " & sParam & vbCrLf

                    'DB
                    sParam = Format(udtUnit(i).Properties(iSpeed).dB, "0")
                    sTemp = sTemp & "Уровень шума: " & sParam & " дБА" & vbCrLf

                    'Prices
                    sTemp = sTemp & "Цена тепловентилятора (стандартная версия - UNIT): "
                    dbFound = FindAccessDBCode(sCode)
                    If dbFound.sCode <> Nothing Then
                        ' The rounded price is written back into the returned record, which is
                        ' used only for this line of text.
                        dbFound.dFullPrice = Math.Round(dbFound.dFullPrice, 1)
                        sTemp = sTemp & FormatNumber(dbFound.dFullPrice, 2, , , TriState.True)
                    Else
                        sTemp = sTemp & "код не найден в базе!"
                    End If
                    sTemp = sTemp & " €" & vbCrLf

                    'Prices
                    sTemp = sTemp & "Цена тепловентилятора (модулирующая версия - UNIM): "
                    dbFound = FindAccessDBCode(sCode.Replace("T0", "M0"))
                    If dbFound.sCode <> Nothing Then
                        dbFound.dFullPrice = Math.Round(dbFound.dFullPrice, 1)
                        sTemp = sTemp & FormatNumber(dbFound.dFullPrice, 2, , , TriState.True)
                    Else
                        sTemp = sTemp & "код не найден в базе!"
                    End If
                    sTemp = sTemp & " €" & vbCrLf
                End If
                ' The text replaces whatever txtParams held, including the no-match message from
                ' the calculation.
                txtParams.Text = sTemp
                Exit Sub
            End If
        Next


    End Sub

    ''' <summary>
    ''' Brings another form to the front at the top-left corner of the screen. The four design tabs
    ''' all open frmMain and pass its matching picture box to its own tab handler, while the
    ''' database and climate tabs open frmSearch and frmCC. pbxTABUnit is wired in but has no case,
    ''' so clicking it does nothing.
    ''' </summary>
    Private Sub pbxTAB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxTABUnit.Click, pbxTABTop.Click, pbxTABLow.Click, pbxTABDesign.Click, pbxTABDB.Click, pbxTABParts.Click, pbxTABClima.Click

        ' sender is typed as Object, so Name and Image are resolved late at run time, which
        ' requires Option Strict Off.
        Select Case sender.Name
            Case pbxTABLow.Name
                frmMain.Show()
                frmMain.Left = 0
                frmMain.Top = 0
                frmMain.pbxTAB_Click(frmMain.pbxTABLow, Nothing)
                If Not frmMain.Focused Then frmMain.Focus()
            Case pbxTABDesign.Name
                frmMain.Show()
                frmMain.Left = 0
                frmMain.Top = 0
                frmMain.pbxTAB_Click(frmMain.pbxTABDesign, Nothing)
                If Not frmMain.Focused Then frmMain.Focus()
            Case pbxTABTop.Name
                frmMain.Show()
                frmMain.Left = 0
                frmMain.Top = 0
                frmMain.pbxTAB_Click(frmMain.pbxTABTop, Nothing)
                If Not frmMain.Focused Then frmMain.Focus()
            Case pbxTABParts.Name
                frmMain.Show()
                frmMain.Left = 0
                frmMain.Top = 0
                frmMain.pbxTAB_Click(frmMain.pbxTABParts, Nothing)
                If Not frmMain.Focused Then frmMain.Focus()
            Case pbxTABDB.Name
                frmSearch.Show()
                frmSearch.Left = 0
                frmSearch.Top = 0
                If Not frmSearch.Focused Then frmSearch.Focus()
            Case pbxTABClima.Name
                frmCC.Show()
                frmCC.Top = 0
                frmCC.Left = 0

                If Not frmCC.Focused Then frmCC.Focus()
        End Select


    End Sub

    ''' <summary>
    ''' Swaps in the hover image (index 1) for the tab under the pointer. The Unit tab has no case,
    ''' so its image stays as it is.
    ''' </summary>
    Private Sub pbxTAB_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxTABUnit.MouseEnter, pbxTABTop.MouseEnter, pbxTABLow.MouseEnter, pbxTABDesign.MouseEnter, pbxTABDB.MouseEnter, pbxTABParts.MouseEnter, pbxTABClima.MouseEnter

        Select Case sender.Name
            Case pbxTABLow.Name
                sender.Image = imgTABLow(1)
            Case pbxTABDesign.Name
                sender.Image = imgTABDesign(1)
            Case pbxTABTop.Name
                sender.Image = imgTABTop(1)
            Case pbxTABParts.Name
                sender.Image = imgTABParts(1)
            Case pbxTABDB.Name
                sender.Image = imgTABDB(1)
            Case pbxTABClima.Name
                sender.Image = imgTABClima(1)
        End Select
    End Sub

    ''' <summary>
    ''' Restores the normal image at index 0 for the same six tabs that MouseEnter changes.
    ''' </summary>
    Private Sub pbxTAB_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxTABUnit.MouseLeave, pbxTABTop.MouseLeave, pbxTABLow.MouseLeave, pbxTABDesign.MouseLeave, pbxTABDB.MouseLeave, pbxTABParts.MouseLeave, pbxTABClima.MouseLeave
        Select Case sender.Name
            Case pbxTABLow.Name
                sender.Image = imgTABLow(0)
            Case pbxTABDesign.Name
                sender.Image = imgTABDesign(0)
            Case pbxTABTop.Name
                sender.Image = imgTABTop(0)
            Case pbxTABParts.Name
                sender.Image = imgTABParts(0)
            Case pbxTABDB.Name
                sender.Image = imgTABDB(0)
            Case pbxTABClima.Name
                sender.Image = imgTABClima(0)
        End Select
    End Sub

   
End Class
