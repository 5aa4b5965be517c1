' Builds the main form's product-selection screen. The Load handler fills the tab and arrow image
' arrays from embedded resources and sets the starting control state. Load_Group fills uRendario
' with one new model object per product in the chosen row, initializes each one and lists their
' names in cmbModel. Load_Rendario takes one of those objects, initializes it again, and fills or
' disables each option combobox from its Info data. Calls like uClass.Info go through Object, so
' they are resolved at run time, which Option Strict Off permits. Load_Group must fill uRendario
' before Load_Rendario runs, because Load_Rendario reads uRendario(iClassIndex).
Option Explicit On
Option Strict Off

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Collection of JAGAs
    Public uRendario As Object()

    'RENDARIO SWITCHER (Low, Design, Top, Parts, DB, Unit, Clima)

    'ARROWS

    'Main Form Load
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'LOW ROW TABS
        imgTABLow(0) = My.Resources.TAB_Low___00
        ' The Low, Design, Top and Parts rows each hold three images at indexes 0 to 2. The DB,
        ' Unit and Clima rows below hold only indexes 0 and 1.
        imgTABLow(1) = My.Resources.TAB_Low___01
        imgTABLow(2) = My.Resources.TAB_Low___02

        'DESIGN ROW TABS
        imgTABDesign(0) = My.Resources.TAB_Design___00
        imgTABDesign(1) = My.Resources.TAB_Design___01
        imgTABDesign(2) = My.Resources.TAB_Design___02

        'TOP ROW TABS
        imgTABTop(0) = My.Resources.TAB_Top___00
        imgTABTop(1) = My.Resources.TAB_Top___01
        imgTABTop(2) = My.Resources.TAB_Top___02

        'PARTS ROW TABS
        imgTABParts(0) = My.Resources.TAB_Parts___00
        imgTABParts(1) = My.Resources.TAB_Parts___01
        imgTABParts(2) = My.Resources.TAB_Parts___02

        'DATABASE ROW TABS
        imgTABDB(0) = My.Resources.TAB_DB___00
        imgTABDB(1) = My.Resources.TAB_DB___01

        'Unit Heater ROW TABS
        imgTABUnit(0) = My.Resources.TAB_Unit___00
        imgTABUnit(1) = My.Resources.TAB_Unit___01

        'Clima Canal
        imgTABClima(0) = My.Resources.TAB_Clima___00
        imgTABClima(1) = My.Resources.TAB_Clima___01

        'Arrows LEFT
        imgArrowL(0) = My.Resources.Arrows___00
        ' The left arrow keeps the resource artwork unchanged, while the right arrow uses the same
        ' three resources turned around.
        imgArrowL(1) = My.Resources.Arrows___01
        imgArrowL(2) = My.Resources.Arrows___02

        'Arrows RIGHT
        imgArrowR(0) = My.Resources.Arrows___00
        imgArrowR(1) = My.Resources.Arrows___01
        imgArrowR(2) = My.Resources.Arrows___02
        ' RotateFlip changes the bitmap in place, so the left arrows stay unturned only because
        ' each My.Resources read returns its own Bitmap object. A 180-degree turn with no flip
        ' makes a left-pointing arrow point right.
        imgArrowR(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
        imgArrowR(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
        imgArrowR(2).RotateFlip(RotateFlipType.Rotate180FlipNone)

        'Arrows - DEFAULT
        pbxLeft.Image = imgArrowL(0)
        pbxRight.Image = imgArrowR(0)

        'Empty Bitmap
        imgEmpty = My.Resources.Empty

        ' GetSystemDivider runs before the caption is built from dDelta. For example, if dDelta is
        ' 15, the button reads "∆T, ºC = 15".
        GetSystemDivider()
        cmdDelta.Text = "∆T, ºC = " & dDelta
        ' The Lotus list menu is shown or hidden by bLotusOn alone.
        mnuListLotus.Visible = bLotusOn

        'Reset Internal Browser
        webMain.DocumentText = ""

        'Reset Visibility to Production Build
        mnuAudit.Visible = False
    End Sub

    'Initialize and load RENDARIO variables
    Private Sub Load_Rendario(ByRef uClass As Object)
        ' uClass is passed as Object, so Initialize and every later Info member are found by late
        ' binding at run time.
        Try
            uClass.Initialize()
        Catch ex As Exception
            ' If Initialize throws, the message is shown and the method returns before any
            ' combobox is cleared, so the previous model's lists stay on screen.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        'Clear Input Variables
        cmbHeight.Items.Clear()
        ' Height, Length and Version are only emptied here; this method adds no items to them.
        cmbLength.Items.Clear()
        cmbType.Items.Clear()
        cmbVersion.Items.Clear()

        'Enable Version Combobox and label
        cmbVersion.Enabled = uClass.Info.bVersion
        ' The Version combobox and its label follow the model's bVersion flag.
        lblVersion.Enabled = uClass.Info.bVersion

        '------------------------------------------------------------------------------
        'Load TYPE input variable
        If Not IsNothing(uClass.Info.uDimensionType(0).sType) Then
            ' UBound gives the last index, so three dimension types give Q = 0, 1, 2 and three
            ' entries.
            For Q As Integer = 0 To UBound(uClass.Info.uDimensionType)
                cmbType.Items.Add(uClass.Info.uDimensionType(Q).sType)
            Next
            cmbType.Enabled = True
        Else
            ' A single blank entry is added so that the SelectedIndex = 0 that follows still has
            ' an item to select.
            cmbType.Items.Add("")
            cmbType.Enabled = False
        End If

        'Force on selection of DEFAULT value
        cmbType.SelectedIndex = 0

        '---------------------------------------------------------------
        'Load COLOR input variable
        cmbColor.Items.Clear()
        ' Unlike Type, an absent color list adds no placeholder, and no SelectedIndex is set, so
        ' the box stays empty and disabled.
        If Not IsNothing(uClass.Info.sColor) Then
            'Enable combobox and label
            cmbColor.Enabled = True
            lblColor.Enabled = True

            'Loop through- add to combobox collection
            For Q As Integer = 0 To UBound(uClass.Info.sColor)
                cmbColor.Items.Add(uClass.Info.sColor(Q))
            Next

            'Force on selection of value
            cmbColor.SelectedIndex = 0
        Else
            'Disable combobox and label
            cmbColor.Enabled = False
            lblColor.Enabled = False
        End If

        '------------------------------------------------------------------------
        'Load FEET input variable
        'Clear Feet combobox
        cmbFeet.Items.Clear()
        ' An existing feet list is copied in order, and its first entry is selected.
        If Not IsNothing(uClass.Info.sFeet) Then
            For Q As Integer = 0 To UBound(uClass.Info.sFeet)
                cmbFeet.Items.Add(uClass.Info.sFeet(Q))
            Next

            'Force on selection of value
            cmbFeet.SelectedIndex = 0
        Else
            ' The line after this If sets the final enabled state again from the same test, so
            ' cmbFeet ends up enabled exactly when sFeet exists. lblFeet then copies that state.
            cmbFeet.Enabled = False
        End If

        'Setup Enable state of feet combobox and labels
        cmbFeet.Enabled = Not IsNothing(uClass.Info.sFeet)
        lblFeet.Enabled = cmbFeet.Enabled

        '------------------------------------------------------------------------
        'Load Corner input variable
        cmbCorner.Items.Clear()
        ' Corner follows the same pattern as Color: it is filled and enabled when sCorner exists,
        ' and left empty and disabled otherwise.
        If Not IsNothing(uClass.Info.sCorner) Then
            'ENABLE CORNER COMBOBOX AND LABEL
            cmbCorner.Enabled = True
            lblCorner.Enabled = True

            'LOOP THROUGH AND ADD TO COMBOBOX
            For Q As Integer = 0 To UBound(uClass.Info.sCorner)
                cmbCorner.Items.Add(uClass.Info.sCorner(Q))
            Next

            'Force on selection of value
            cmbCorner.SelectedIndex = 0
        Else
            'DISABLE COMBOBOX AND LABEL
            cmbCorner.Enabled = False
            lblCorner.Enabled = False

        End If

        '--------------------------------------------------------------------------
        'Clear Frame and Frame Color combobox items
        cmbFrame.Items.Clear()
        ' Frame Color is cleared here but not filled. It is disabled only in the branch where no
        ' frames exist, and the branch with frames leaves its enabled state as it was.
        cmbFrameColor.Items.Clear()

        'LOAD FRAME INPUT VARIABLE
        If Not IsNothing(uClass.Info.sFrames) Then
            cmbFrame.Enabled = True
            lblFrame.Enabled = True

            For Q As Integer = 0 To UBound(uClass.Info.sFrames)
                ' Each sFrames element is a structure, and only its sFrame text goes into the
                ' list.
                cmbFrame.Items.Add(uClass.Info.sFrames(Q).sFrame)
            Next

            'FORCE ON DEFAULT SELECTION
            cmbFrame.SelectedIndex = 0
        Else
            cmbFrame.Enabled = False
            lblFrame.Enabled = False
            ' When frames are absent, Frame Color is switched off together with Frame.
            cmbFrameColor.Enabled = False
            lblFrameColor.Enabled = False
        End If

        '--------------------------------------------------------------------------
        'Clear Grille and Grille Color Combobox
        cmbGrille.Items.Clear()
        ' Grille Color is handled like Frame Color: it is cleared here and disabled only when
        ' there is no grille list.
        cmbGrilleColor.Items.Clear()

        'Load GRILLE input
        If Not IsNothing(uClass.Info.sGrille) Then
            cmbGrille.Enabled = True
            lblGrille.Enabled = True

            For Q As Integer = 0 To UBound(uClass.Info.sGrille)
                ' The sGrille field of each element provides the text shown in the list.
                cmbGrille.Items.Add(uClass.Info.sGrille(Q).sGrille)
            Next

            'FORCE ON DEFAULT SELECTION
            cmbGrille.SelectedIndex = 0
        Else
            cmbGrille.Enabled = False
            lblGrille.Enabled = False
            cmbGrilleColor.Enabled = False
            lblGrilleColor.Enabled = False
        End If

        '-------------------------------------------------------------------------
        'Setup Enable state of CONNECTION combobox and labels
        lblConnection.Enabled = Not IsNothing(uRendario(iClassIndex).Info.sConnection)
        ' Connection's enabled state comes from uRendario(iClassIndex), not from uClass, so it
        ' shows the model at iClassIndex and needs Load_Group to have filled uRendario. No
        ' connection items are loaded here.
        cmbConnection.Enabled = lblConnection.Enabled

        '--------------------------------------------------------------------------
        'Clear Feet Color Combobox
        cmbFeetColor.Items.Clear()

        'Load FEET COLOR input
        If Not IsNothing(uClass.Info.sFeetColor) Then
            ' Feet Color is filled in order with its first entry selected, or disabled along with
            ' its label when sFeetColor is absent.
            cmbFeetColor.Enabled = True
            lblFeetColor.Enabled = True

            For Q As Integer = 0 To UBound(uClass.Info.sFeetColor)
                cmbFeetColor.Items.Add(uClass.Info.sFeetColor(Q))
            Next

            'FORCE ON DEFAULT SELECTION
            cmbFeetColor.SelectedIndex = 0
        Else
            cmbFeetColor.Enabled = False
            lblFeetColor.Enabled = False
        End If

    End Sub

    'PRODUCT GROUP SELECTION
    Public Sub Load_Group(ByVal iIndex As Integer)
        'Clear All Items in ProductModel Combobox
        cmbModel.Items.Clear()

        'Put All Available UNIT Heaters
        Select Case iIndex
            ' Only indexes 0 to 3 are handled. Any other value keeps whatever uRendario already
            ' holds, and the loop below lists that group again; if uRendario was never set, the
            ' loop fails.
            Case 0 'LOW ROW
                ' Each call creates fresh instances and replaces the previous array. Array order
                ' is the order in cmbModel, so a combobox index is also an index into uRendario.
                ' The Low row has 18 entries, at indexes 0 to 17.
                uRendario = New Object() {
                    New csBIB,
                    New csBIFx,
                    New csBIW,
                    New csCanalCompact,
                    New csCanalPlusMetal,
                    New csCanalPlusP,
                    New csKnockonwood,
                    New csLineaPlusFS,
                    New csLineaPlus,
                    New csMaxiFloor,
                    New csMaxiWall,
                    New csMiniCanal,
                    New csMiniFS,
                    New csMiniWall,
                    New csPlay,
                    New csStrada,
                    New csTempoFS,
                    New csTempoWall
                    }
            Case 1 'DESIGN ROW
                ' The Design row has 65 entries, at indexes 0 to 64.
                uRendario = New Object() {
                    New csAccoladeDeco,
                    New csAccoladeSani,
                    New csAristocrat,
                    New csBench,
                    New csCrossroads,
                    New csCrossroadsSS,
                    New csDecoLouvreHFS,
                    New csDecoLouvreH,
                    New csDecoLouvreVFS,
                    New csDecoLouvreVFSP,
                    New csDecoLouvreV,
                    New csDecoPanelHFS,
                    New csDecoPanelH,
                    New csDecoPanelVFS,
                    New csDecoPanelVFSP,
                    New csDecoPanelV,
                    New csDecoSpaceFS,
                    New csDecoSpaceFSP,
                    New csDecoSpace,
                    New csGeoAtlantis,
                    New csGeoHorizontal,
                    New csGeoVertical,
                    New csHeatwave,
                    New csIguanaAngula,
                    New csIguanaAplano,
                    New csIguanaAplanoPlus,
                    New csIguanaArco,
                    New csIguanaArcoPlus,
                    New csIguanaCircoCorner,
                    New csIguanaCircoCornerPlus,
                    New csIguanaCircoFS,
                    New csIguanaCircoPC,
                    New csIguanaCircoWall,
                    New csIguanaCircoWallPlus,
                    New csIguanaVisio,
                    New csIguanaVisioPlus,
                    New csMoon,
                    New csNarcis,
                    New csNautica,
                    New csPanelPlusH,
                    New csPanelPlusSkirtingFS,
                    New csPanelPlusSkirting,
                    New csPanelPlusVH,
                    New csPinchBT,
                    New csPinchLR,
                    New csSaniBasic,
                    New csSaniBow,
                    New csSaniLouvreFS,
                    New csSaniLouvreFSP,
                    New csSaniLouvre,
                    New csSaniPanelFS,
                    New csSaniPanelFSP,
                    New csSaniPanel,
                    New csSaniRondaChromeFS,
                    New csSaniRondaChromeFSP,
                    New csSaniRondaChrome,
                    New csSaniRondaFS,
                    New csSaniRondaFSP,
                    New csSaniRonda,
                    New csTaboeSaniBSS,
                    New csTaboeSani,
                    New csTetra,
                    New csTwineBT,
                    New csTwineLR,
                    New csWave
                    }
            Case 2 'TOP ROW
                ' The Top row has 15 entries.
                uRendario = New Object() {
                    New csBIWDBE,
                    New csCanalCompactDBE,
                    New csClimaCanal,
                    New csClimaCanalHybrid,
                    New csClimaCanalMetal,
                    New csKnockonwoodDBE,
                    New csKnockonwoodFS,
                    New csMicroCanal,
                    New csMiniCanalDBE,
                    New csMiniFSDBE,
                    New csPlayDBE,
                    New csStradaDBE,
                    New csTempoWallDBE,
                    New csTempoFSDBE,
                    New csUnitHeater
                    }
            Case 3 'PARTS ROW
                ' The Parts row has 25 entries, made up of grilles, frames and the casing or HE
                ' objects for several models.
                uRendario = New Object() {
                    New csClimaGrille,
                    New csClimaMetalGrille,
                    New csGrille,
                    New csFrame,
                    New csZFrame,
                    New csOthersHE,
                    New csKnockonwoodCasing,
                    New csKnockonwoodHE,
                    New csLineaPlusCasing,
                    New csLineaPlusHE,
                    New csLineaPlusFSCasing,
                    New csLineaPlusFSHE,
                    New csMaxiCasing,
                    New csMaxiHE,
                    New csMiniCanalCasing,
                    New csMiniCanalHE,
                    New csMiniCasing,
                    New csMiniHE,
                    New csMiniFeet,
                    New csStradaCasing,
                    New csStradaHE,
                    New csTempoFSCasing,
                    New csTempoFSHE,
                    New csTempoWallCasing,
                    New csTempoWallHE
                }
        End Select

        'INITIALIZE ALL RENDARIO FUNCTIONS
        For I As Integer = 0 To uRendario.GetUpperBound(0)
            ' Every model in the group is initialized here so that its Info.sName can be listed.
            ' There is no Try here, so an exception from any Initialize stops the loop and leaves
            ' only the earlier names in cmbModel. Load_Rendario initializes the chosen model once
            ' more.
            uRendario(I).Initialize()
            cmbModel.Items.Add(uRendario(I).Info.sName)        'ADD TO MODEL COMBOBOX
        Next

        'SET DEFAULT MODEL SELECTION
        iClassIndex = 0
        ' iClassIndex is reset before the selection is set, so the first model of the new group
        ' becomes the current one. Each of the four cases supplies entries, so index 0 always
        ' exists in cmbModel after a handled group.
        cmbModel.SelectedIndex = iClassIndex

    End Sub

End Class
