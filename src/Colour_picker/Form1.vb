Namespace Colour_picker
''' <summary>
''' Shows 140 named colours as swatches in a grid of four columns by 35 rows. Each sort button
''' reorders an index array and never the colour list itself.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Paint resets both before drawing, then moves h down by panelheight + space after each swatch
    ''' and c right by panelwidth + space at each new column. The panel method takes them as
    ''' parameters, so it never reads these fields directly.
    ''' </summary>
    Dim h As Integer, c As Integer ' h and c are top left coordinates of panel
    ''' <summary>
    ''' Only entries 1 to 140 are used; index 0 and 141 to 144 are never filled.
    ''' </summary>
    Dim list(144) As ColourPanel
    ''' <summary>
    ''' pointer(i) holds the list index drawn in slot i, and it is valid only after sort has run
    ''' once.
    ''' </summary>
    Dim pointer(144) As Integer
    ''' <summary>
    ''' Each swatch is 192 by 18 pixels. space is the gap between swatches and around the grid, and
    ''' it is 0 here.
    ''' </summary>
    Dim panelwidth As Integer = 192
    Dim panelheight As Integer = 18
    ''' <summary>
    ''' Changing space changes the whole layout through Load and Paint together. With space = 2 the
    ''' picture box becomes 4 * (192 + 2) + 2 = 778 wide and 35 * (18 + 2) + 2 + 4 = 706 high, and
    ''' each swatch moves 2 pixels further from its neighbours.
    ''' </summary>
    Dim space As Integer = 0
    ''' <summary>
    ''' Both fonts are created once with the form and reused for every swatch on every paint, so a
    ''' repaint allocates no fonts. The code font is monospaced so the hex codes line up.
    ''' </summary>
    Dim nameFont As New Font("Arial", 10)
    Dim codeFont As New Font("Lucida Sans Typewriter", 10)

    ''' <summary>
    ''' Runs once before the form is first shown. It sizes the picture box and form, moves the
    ''' buttons under the grid, fills list(1..140) and finally builds pointer. The sizing must come
    ''' first, because the button loop reads PictureBox1.Height and relies on it already being at
    ''' least 199.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The picture box is sized from the panel constants. It is 4 * (192 + 0) + 0 = 768 wide
        ' and 35 * (18 + 0) + 0 + 4 = 634 high.
        PictureBox1.Width = 4 * (panelwidth + space) + space
        ' The grid's last row ends at 35 * 18 = 630 pixels, so the extra 4 leaves a small margin
        ' below it inside the 634-high picture box.
        PictureBox1.Height = 35 * (panelheight + space) + space + 4
        ' The form becomes 768 + 28 = 796 wide and 634 + 100 = 734 high, leaving a strip under the
        ' picture box for the buttons.
        Me.Width = PictureBox1.Width + 28
        Me.Height = PictureBox1.Height + 100
        ' The same 10-pixel offset appears in the button placement below, so the buttons sit 10
        ' pixels under the picture box's bottom edge at 10 + 634 = 644.
        PictureBox1.Location = New Point(10, 10)

        '''''''''' Adjust positions of buttons ''''''''''''''''
        For Each myControl As Control In Me.Controls
            ' Every control shorter than 199 pixels, such as the 40-high buttons, is moved below
            ' the picture box. The picture box is already 634 high at this point, so it keeps its
            ' place. The buttons' Top becomes 10 + 634 + 10 = 654.
            If Not myControl.Height >= 199 Then
                myControl.Top = 10 + PictureBox1.Height + 10
            End If
        Next

        ' Every entry needs name and brush set, because Paint draws the name, fills the swatch
        ' with the brush and reads the hex code from it, and every sort key also comes from the
        ' brush's colour. The grid has exactly 4 * 35 = 140 slots and Paint and sort loop to 140,
        ' so a 141st colour needs those bounds and the layout changed as well.
        list(1).name = "AliceBlue"
        list(1).brush = Brushes.AliceBlue
        list(1).pen = Pens.AliceBlue
        list(1).colour = Color.AliceBlue

        ' Entries are filled in name order, and the alphabetic sort relies on that order, so a
        ' colour inserted here must keep the names ascending.
        list(2).name = "AntiqueWhite"
        list(2).brush = Brushes.AntiqueWhite
        list(2).colour = Color.AntiqueWhite


        h += 20
        list(3).name = "Aqua"
        list(3).brush = Brushes.Aqua
        list(3).colour = Color.Aqua

        h += 20
        list(4).name = "Aquamarine"
        list(4).brush = Brushes.Aquamarine
        list(4).colour = Color.Aquamarine

        h += 20
        list(5).name = "Azure"
        list(5).brush = Brushes.Azure
        list(5).colour = Color.Azure

        h += 20
        list(6).name = "Beige"
        list(6).brush = Brushes.Beige
        list(6).colour = Color.Beige

        h += 20
        list(7).name = "Bisque"
        list(7).brush = Brushes.Bisque
        list(7).colour = Color.Bisque

        h += 20
        list(8).name = "Black"
        list(8).brush = Brushes.Black
        list(8).colour = Color.Black

        h += 20
        list(9).name = "BlanchedAlmond"
        list(9).brush = Brushes.BlanchedAlmond
        list(9).colour = Color.BlanchedAlmond
        h += 20
        list(10).name = "Blue"
        list(10).brush = Brushes.Blue
        list(10).colour = Color.Blue
        h += 20
        list(11).name = "BlueViolet"
        list(11).brush = Brushes.BlueViolet
        list(11).colour = Color.BlueViolet
        h += 20
        list(12).name = "Brown"
        list(12).brush = Brushes.Brown
        list(12).colour = Color.Brown
        h += 20
        list(13).name = "BurlyWood"
        list(13).brush = Brushes.BurlyWood
        list(13).colour = Color.BurlyWood
        h += 20
        list(14).name = "CadetBlue"
        list(14).brush = Brushes.CadetBlue
        list(14).colour = Color.CadetBlue
        h += 20
        list(15).name = "Chartreuse"
        list(15).brush = Brushes.Chartreuse
        list(15).colour = Color.Chartreuse
        h += 20
        list(16).name = "Chocolate"
        list(16).brush = Brushes.Chocolate
        list(16).colour = Color.Chocolate
        h += 20
        list(17).name = "Coral"
        list(17).brush = Brushes.Coral
        list(17).colour = Color.Coral
        h += 20
        list(18).name = "CornflowerBlue"
        list(18).brush = Brushes.CornflowerBlue
        list(18).colour = Color.CornflowerBlue
        h += 20
        list(19).name = "Cornsilk"
        list(19).brush = Brushes.Cornsilk
        list(19).colour = Color.Cornsilk
        h += 20
        list(20).name = "Crimson"
        list(20).brush = Brushes.Crimson
        list(20).colour = Color.Crimson
        h += 20
        list(21).name = "Cyan"
        list(21).brush = Brushes.Cyan
        list(21).colour = Color.Cyan
        h += 20
        list(22).name = "DarkBlue"
        list(22).brush = Brushes.DarkBlue
        list(22).colour = Color.DarkBlue
        h += 20
        list(23).name = "DarkCyan"
        list(23).brush = Brushes.DarkCyan
        list(23).colour = Color.DarkCyan
        h += 20
        list(24).name = "DarkGoldenrod"
        list(24).brush = Brushes.DarkGoldenrod
        list(24).colour = Color.DarkGoldenrod
        h += 20
        list(25).name = "DarkGray"
        list(25).brush = Brushes.DarkGray
        list(25).colour = Color.DarkGray
        h += 20
        list(26).name = "DarkGreen"
        list(26).brush = Brushes.DarkGreen
        list(26).colour = Color.DarkGreen
        h += 20
        list(27).name = "DarkKhaki"
        list(27).brush = Brushes.DarkKhaki
        list(27).colour = Color.DarkKhaki
        h += 20
        list(28).name = "DarkMagenta"
        list(28).brush = Brushes.DarkMagenta
        list(28).colour = Color.DarkMagenta
        h += 20
        list(29).name = "DarkOliveGreen"
        list(29).brush = Brushes.DarkOliveGreen
        list(29).colour = Color.DarkOliveGreen
        h += 20
        list(30).name = "DarkOrange"
        list(30).brush = Brushes.DarkOrange
        list(30).colour = Color.DarkOrange
        h += 20
        list(31).name = "DarkOrchid"
        list(31).brush = Brushes.DarkOrchid
        list(31).colour = Color.DarkOrchid
        h += 20
        list(32).name = "DarkSalmon"
        list(32).brush = Brushes.DarkSalmon
        list(32).colour = Color.DarkSalmon
        h += 20
        list(33).name = "DarkSeaGreen"
        list(33).brush = Brushes.DarkSeaGreen
        list(33).colour = Color.DarkSeaGreen
        h += 20
        list(34).name = "DarkSlateBlue"
        list(34).brush = Brushes.DarkSlateBlue
        list(34).colour = Color.DarkSlateBlue
        h += 20
        list(35).name = "DarkSlateGray"
        list(35).brush = Brushes.DarkSlateGray
        list(35).colour = Color.DarkSlateGray
        h += 20
        list(36).name = "DarkTurquoise"
        list(36).brush = Brushes.DarkTurquoise
        list(36).colour = Color.DarkTurquoise
        h += 20
        list(37).name = "DarkViolet"
        list(37).brush = Brushes.DarkViolet
        list(37).colour = Color.DarkViolet
        h += 20
        list(38).name = "DeepPink"
        list(38).brush = Brushes.DeepPink
        list(38).colour = Color.DeepPink
        h += 20
        list(39).name = "DeepSkyBlue"
        list(39).brush = Brushes.DeepSkyBlue
        list(39).colour = Color.DeepSkyBlue
        h += 20
        list(40).name = "DimGray"
        list(40).brush = Brushes.DimGray
        list(40).colour = Color.DimGray
        h += 20
        list(41).name = "DodgerBlue"
        list(41).brush = Brushes.DodgerBlue
        list(41).colour = Color.DodgerBlue
        h += 20
        list(42).name = "Firebrick"
        list(42).brush = Brushes.Firebrick
        list(42).colour = Color.Firebrick
        h += 20
        list(43).name = "FloralWhite"
        list(43).brush = Brushes.FloralWhite
        list(43).colour = Color.FloralWhite
        h += 20
        list(44).name = "ForestGreen"
        list(44).brush = Brushes.ForestGreen
        list(44).colour = Color.ForestGreen
        h += 20
        list(45).name = "Fuchsia"
        list(45).brush = Brushes.Fuchsia
        list(45).colour = Color.Fuchsia
        h += 20
        list(46).name = "Gainsboro"
        list(46).brush = Brushes.Gainsboro
        list(46).colour = Color.Gainsboro
        h += 20
        list(47).name = "GhostWhite"
        list(47).brush = Brushes.GhostWhite
        list(47).colour = Color.GhostWhite
        h += 20
        list(48).name = "Gold"
        list(48).brush = Brushes.Gold
        list(48).colour = Color.Gold
        h += 20
        list(49).name = "Goldenrod"
        list(49).brush = Brushes.Goldenrod
        list(49).colour = Color.Goldenrod
        h += 20
        list(50).name = "Gray"
        list(50).brush = Brushes.Gray
        list(50).colour = Color.Gray
        h += 20
        list(51).name = "Green"
        list(51).brush = Brushes.Green
        list(51).colour = Color.Green
        h += 20
        list(52).name = "GreenYellow"
        list(52).brush = Brushes.GreenYellow
        list(52).colour = Color.GreenYellow
        h += 20
        list(53).name = "Honeydew"
        list(53).brush = Brushes.Honeydew
        list(53).colour = Color.Honeydew
        h += 20
        list(54).name = "HotPink"
        list(54).brush = Brushes.HotPink
        list(54).colour = Color.HotPink
        h += 20
        list(55).name = "IndianRed"
        list(55).brush = Brushes.IndianRed
        list(55).colour = Color.IndianRed
        h += 20
        list(56).name = "Indigo"
        list(56).brush = Brushes.Indigo
        list(56).colour = Color.Indigo
        h += 20
        list(57).name = "Ivory"
        list(57).brush = Brushes.Ivory
        list(57).colour = Color.Ivory
        h += 20
        list(58).name = "Khaki"
        list(58).brush = Brushes.Khaki
        list(58).colour = Color.Khaki
        h += 20
        list(59).name = "Lavender"
        list(59).brush = Brushes.Lavender
        list(59).colour = Color.Lavender
        h += 20
        list(60).name = "LavenderBlush"
        list(60).brush = Brushes.LavenderBlush
        list(60).colour = Color.LavenderBlush
        h += 20
        list(61).name = "LawnGreen"
        list(61).brush = Brushes.LawnGreen
        list(61).colour = Color.LawnGreen
        h += 20
        list(62).name = "LemonChiffon"
        list(62).brush = Brushes.LemonChiffon
        list(62).colour = Color.LemonChiffon
        h += 20
        list(63).name = "LightBlue"
        list(63).brush = Brushes.LightBlue
        list(63).colour = Color.LightBlue
        h += 20
        list(64).name = "LightCoral"
        list(64).brush = Brushes.LightCoral
        list(64).colour = Color.LightCoral
        h += 20
        list(65).name = "LightCyan"
        list(65).brush = Brushes.LightCyan
        list(65).colour = Color.LightCyan
        h += 20
        list(66).name = "LightGoldenrodYellow"
        list(66).brush = Brushes.LightGoldenrodYellow
        list(66).colour = Color.LightGoldenrodYellow
        h += 20
        list(67).name = "LightGray"
        list(67).brush = Brushes.LightGray
        list(67).colour = Color.LightGray
        h += 20
        list(68).name = "LightGreen"
        list(68).brush = Brushes.LightGreen
        list(68).colour = Color.LightGreen
        h += 20
        list(69).name = "LightPink"
        list(69).brush = Brushes.LightPink
        list(69).colour = Color.LightPink
        h += 20
        list(70).name = "LightSalmon"
        list(70).brush = Brushes.LightSalmon
        list(70).colour = Color.LightSalmon
        h += 20
        list(71).name = "LightSeaGreen"
        list(71).brush = Brushes.LightSeaGreen
        list(71).colour = Color.LightSeaGreen
        h += 20
        list(72).name = "LightSkyBlue"
        list(72).brush = Brushes.LightSkyBlue
        list(72).colour = Color.LightSkyBlue
        h += 20
        list(73).name = "LightSlateGray"
        list(73).brush = Brushes.LightSlateGray
        list(73).colour = Color.LightSlateGray
        h += 20
        list(74).name = "LightSteelBlue"
        list(74).brush = Brushes.LightSteelBlue
        list(74).colour = Color.LightSteelBlue
        h += 20
        list(75).name = "LightYellow"
        list(75).brush = Brushes.LightYellow
        list(75).colour = Color.LightYellow
        h += 20
        list(76).name = "Lime"
        list(76).brush = Brushes.Lime
        list(76).colour = Color.Lime
        h += 20
        list(77).name = "LimeGreen"
        list(77).brush = Brushes.LimeGreen
        list(77).colour = Color.LimeGreen
        h += 20
        list(78).name = "Linen"
        list(78).brush = Brushes.Linen
        list(78).colour = Color.Linen
        h += 20
        list(79).name = "Magenta"
        list(79).brush = Brushes.Magenta
        list(79).colour = Color.Magenta
        h += 20
        list(80).name = "Maroon"
        list(80).brush = Brushes.Maroon
        list(80).colour = Color.Maroon
        h += 20
        list(81).name = "MediumAquamarine"
        list(81).brush = Brushes.MediumAquamarine
        list(81).colour = Color.MediumAquamarine
        h += 20
        list(82).name = "MediumBlue"
        list(82).brush = Brushes.MediumBlue
        list(82).colour = Color.MediumBlue
        h += 20
        list(83).name = "MediumOrchid"
        list(83).brush = Brushes.MediumOrchid
        list(83).colour = Color.MediumOrchid
        h += 20
        list(84).name = "MediumPurple"
        list(84).brush = Brushes.MediumPurple
        list(84).colour = Color.MediumPurple
        h += 20
        list(85).name = "MediumSeaGreen"
        list(85).brush = Brushes.MediumSeaGreen
        list(85).colour = Color.MediumSeaGreen
        h += 20
        list(86).name = "MediumSlateBlue"
        list(86).brush = Brushes.MediumSlateBlue
        list(86).colour = Color.MediumSlateBlue
        h += 20
        list(87).name = "MediumSpringGreen"
        list(87).brush = Brushes.MediumSpringGreen
        list(87).colour = Color.MediumSpringGreen
        h += 20
        list(88).name = "MediumTurquoise"
        list(88).brush = Brushes.MediumTurquoise
        list(88).colour = Color.MediumTurquoise
        h += 20
        list(89).name = "MediumVioletRed"
        list(89).brush = Brushes.MediumVioletRed
        list(89).colour = Color.MediumVioletRed
        h += 20
        list(90).name = "MidnightBlue"
        list(90).brush = Brushes.MidnightBlue
        list(90).colour = Color.MidnightBlue
        h += 20
        list(91).name = "MintCream"
        list(91).brush = Brushes.MintCream
        list(91).colour = Color.MintCream
        h += 20
        list(92).name = "MistyRose"
        list(92).brush = Brushes.MistyRose
        list(92).colour = Color.MistyRose
        h += 20
        list(93).name = "Moccasin"
        list(93).brush = Brushes.Moccasin
        list(93).colour = Color.Moccasin
        h += 20
        list(94).name = "NavajoWhite"
        list(94).brush = Brushes.NavajoWhite
        list(94).colour = Color.NavajoWhite
        h += 20
        list(95).name = "Navy"
        list(95).brush = Brushes.Navy
        list(95).colour = Color.Navy
        h += 20
        list(96).name = "OldLace"
        list(96).brush = Brushes.OldLace
        list(96).colour = Color.OldLace
        h += 20
        list(97).name = "Olive"
        list(97).brush = Brushes.Olive
        list(97).colour = Color.Olive
        h += 20
        list(98).name = "OliveDrab"
        list(98).brush = Brushes.OliveDrab
        list(98).colour = Color.OliveDrab
        h += 20
        list(99).name = "Orange"
        list(99).brush = Brushes.Orange
        list(99).colour = Color.Orange
        h += 20
        list(100).name = "OrangeRed"
        list(100).brush = Brushes.OrangeRed
        list(100).colour = Color.OrangeRed
        h += 20
        list(101).name = "Orchid"
        list(101).brush = Brushes.Orchid
        list(101).colour = Color.Orchid
        h += 20
        list(102).name = "PaleGoldenrod"
        list(102).brush = Brushes.PaleGoldenrod
        list(102).colour = Color.PaleGoldenrod
        h += 20
        list(103).name = "PaleGreen"
        list(103).brush = Brushes.PaleGreen
        list(103).colour = Color.PaleGreen
        h += 20
        list(104).name = "PaleTurquoise"
        list(104).brush = Brushes.PaleTurquoise
        list(104).colour = Color.PaleTurquoise
        h += 20
        list(105).name = "PaleVioletRed"
        list(105).brush = Brushes.PaleVioletRed
        list(105).colour = Color.PaleVioletRed
        h += 20
        list(106).name = "PapayaWhip"
        list(106).brush = Brushes.PapayaWhip
        list(106).colour = Color.PapayaWhip
        h += 20
        list(107).name = "PeachPuff"
        list(107).brush = Brushes.PeachPuff
        list(107).colour = Color.PeachPuff
        h += 20
        list(108).name = "Peru"
        list(108).brush = Brushes.Peru
        list(108).colour = Color.Peru
        h += 20
        list(109).name = "Pink"
        list(109).brush = Brushes.Pink
        list(109).colour = Color.Pink
        h += 20
        list(110).name = "Plum"
        list(110).brush = Brushes.Plum
        list(110).colour = Color.Plum
        h += 20
        list(111).name = "PowderBlue"
        list(111).brush = Brushes.PowderBlue
        list(111).colour = Color.PowderBlue
        h += 20
        list(112).name = "Purple"
        list(112).brush = Brushes.Purple
        list(112).colour = Color.Purple
        h += 20
        list(113).name = "Red"
        list(113).brush = Brushes.Red
        list(113).colour = Color.Red
        h += 20
        list(114).name = "RosyBrown"
        list(114).brush = Brushes.RosyBrown
        list(114).colour = Color.RosyBrown
        h += 20
        list(115).name = "RoyalBlue"
        list(115).brush = Brushes.RoyalBlue
        list(115).colour = Color.RoyalBlue
        h += 20
        list(116).name = "SaddleBrown"
        list(116).brush = Brushes.SaddleBrown
        list(116).colour = Color.SaddleBrown
        h += 20
        list(117).name = "Salmon"
        list(117).brush = Brushes.Salmon
        list(117).colour = Color.Salmon
        h += 20
        list(118).name = "SandyBrown"
        list(118).brush = Brushes.SandyBrown
        list(118).colour = Color.SandyBrown
        h += 20
        list(119).name = "SeaGreen"
        list(119).brush = Brushes.SeaGreen
        list(119).colour = Color.SeaGreen
        h += 20
        list(120).name = "SeaShell"
        list(120).brush = Brushes.SeaShell
        list(120).colour = Color.SeaShell
        h += 20
        list(121).name = "Sienna"
        list(121).brush = Brushes.Sienna
        list(121).colour = Color.Sienna
        h += 20
        list(122).name = "Silver"
        list(122).brush = Brushes.Silver
        list(122).colour = Color.Silver
        h += 20
        list(123).name = "SkyBlue"
        list(123).brush = Brushes.SkyBlue
        list(123).colour = Color.SkyBlue
        h += 20
        list(124).name = "SlateBlue"
        list(124).brush = Brushes.SlateBlue
        list(124).colour = Color.SlateBlue
        h += 20
        list(125).name = "SlateGray"
        list(125).brush = Brushes.SlateGray
        list(125).colour = Color.SlateGray
        h += 20
        list(126).name = "Snow"
        list(126).brush = Brushes.Snow
        list(126).colour = Color.Snow
        h += 2
        list(127).name = "SpringGreen"
        list(127).brush = Brushes.SpringGreen
        list(127).colour = Color.SpringGreen
        h += 20
        list(128).name = "SteelBlue"
        list(128).brush = Brushes.SteelBlue
        list(128).colour = Color.SteelBlue
        h += 20
        list(129).name = "Tan"
        list(129).brush = Brushes.Tan
        list(129).colour = Color.Tan
        h += 20
        list(130).name = "Teal"
        list(130).brush = Brushes.Teal
        list(130).colour = Color.Teal
        h += 20
        list(131).name = "Thistle"
        list(131).brush = Brushes.Thistle
        list(131).colour = Color.Thistle
        h += 20
        list(132).name = "Tomato"
        list(132).brush = Brushes.Tomato
        list(132).colour = Color.Tomato
        h += 20
        ' Transparent has alpha 0, so its fill leaves the picture box background showing. Its RGB
        ' part is white, so the hex code prints FFFFFF, and brightness 1.0 gives black text.
        list(133).name = "Transparent"
        list(133).brush = Brushes.Transparent
        list(133).colour = Color.Transparent
        h += 20
        list(134).name = "Turquoise"
        list(134).brush = Brushes.Turquoise
        list(134).colour = Color.Turquoise
        h += 20
        list(135).name = "Violet"
        list(135).brush = Brushes.Violet
        list(135).colour = Color.Violet
        h += 20
        list(136).name = "Wheat"
        list(136).brush = Brushes.Wheat
        list(136).colour = Color.Wheat
        h += 20
        list(137).name = "White"
        list(137).brush = Brushes.White
        list(137).colour = Color.White
        h += 20
        list(138).name = "WhiteSmoke"
        list(138).brush = Brushes.WhiteSmoke
        list(138).colour = Color.WhiteSmoke
        h += 20
        list(139).name = "Yellow"
        list(139).brush = Brushes.Yellow
        list(139).colour = Color.Yellow
        h += 20
        ' This is the last filled entry. Paint and sort both stop at index 140 to match.
        list(140).name = "YellowGreen"
        list(140).brush = Brushes.YellowGreen
        list(140).colour = Color.YellowGreen
        h += 20

        ' Load has to end with this call. pointer starts as all zeros, so without it every slot
        ' would draw list(0), which is never filled.
        sort("alphabetic")

    End Sub

    ''' <summary>
    ''' Redraws all 140 swatches on every paint in column-major order, 35 per column. Slot i lands
    ''' in column (i - 1) \ 35 and row (i - 1) Mod 35. For slot 40 that is column 1 and row 4, so c
    ''' = 192 and h = 4 * 18 = 72.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' h (vertical) and c (horizontal) restart at the top left on every paint, so each repaint
        ' draws the same layout.
        h = space
        ' c is the horizontal position, and the first column starts at the left margin.
        c = space
        ' Slot i draws list(pointer(i)), so changing pointer is enough to change the on-screen
        ' order of the 140 swatches.
        For i = 1 To 140
            ' pointer must already hold a valid list index in each slot 1 to 140, which the sort
            ' call at the end of Load guarantees before the first paint. The bottom row of each
            ' column is drawn at h = 34 * 18 = 612 and ends at 630, inside the picture box.
            panel(e.Graphics, h, c, list(pointer(i)))
            ' Moving down by one swatch height plus the gap puts the next swatch directly under
            ' this one.
            h = h + panelheight + space
            ' After slots 35, 70 and 105, drawing moves one column right and back to the top. Slot
            ' 36 is drawn at c = 192, h = 0.
            If (i = 35) Then
                ' Column left edges are 0, 192, 384 and 576, so the fourth column ends at 576 +
                ' 192 = 768, exactly the picture box width set in Load. After slot 140 no further
                ' column change is needed.
                c = c + panelwidth + space
                h = space
            ElseIf (i = 70) Then
                c = c + panelwidth + space
                h = space
            ElseIf (i = 105) Then
                c = c + panelwidth + space
                h = space
            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws one swatch with its name at the left and its hex code at the right. Here h is the y
    ''' and c the x coordinate, and these parameters shadow the fields of the same names.
    ''' </summary>
    Private Sub panel(ByVal g As Graphics, ByVal h As Integer, ByVal c As Integer, ByVal cp As ColourPanel)
        ' Chosen per swatch so the name and code stay readable against light and dark fills alike.
        Dim textBrush As SolidBrush
        ' Text switches to white below brightness 0.55. Gray (128,128,128) has brightness (128 +
        ' 128) / 510, about 0.50, and gets white text. Silver (192,192,192) gives about 0.75 and
        ' gets black.
        If (cp.brush.Color.GetBrightness < 0.55) Then
            ' Dark fills such as Navy or Black get white text. Fills at brightness 0.55 or above
            ' get black.
            textBrush = Brushes.White
        Else
            textBrush = Brushes.Black
        End If
        ' The fill must come before both DrawString calls, otherwise the rectangle would cover the
        ' text. The rectangle is exactly one grid cell, so neighbouring swatches touch when space
        ' is 0.
        g.FillRectangle(cp.brush, c, h, panelwidth, panelheight)
        ' The name starts at the swatch's top left corner with no inset. Long names such as
        ' LightGoldenrodYellow use most of the 132 pixels left before the code column.
        g.DrawString(cp.name, nameFont, textBrush, c, h)
        ' The mask drops the alpha byte so only RGB is shown. Blue, ARGB FF0000FF, prints as
        ' 0000FF.
        Dim rgbValue As Integer = cp.brush.Color.ToArgb And &HFFFFFF
        ' X6 pads with leading zeros, so Black prints 000000 rather than 0. The code starts 60
        ' pixels in from the swatch's right edge, and the monospaced font keeps every six-digit
        ' code the same width.
        g.DrawString(rgbValue.ToString("X6"), codeFont, textBrush, c + panelwidth - 60, h)
    End Sub

    ''' <summary>
    ''' Reorders pointer(1..140) by the given key and then asks for a repaint. A key not listed
    ''' leaves pointer unchanged but still repaints.
    ''' </summary>
    Private Sub sort(ByVal type)
        ' Every case except alphabetic starts from whatever order pointer already holds. The
        ' result of a colour sort therefore depends on the sorts run before it, through the order
        ' of ties.
        Select Case (type)
            ' This is the only case that ignores the previous order. It resets pointer to the
            ' identity, so Button1 always returns the grid to its Load order.
            Case "alphabetic"

                ' Alphabetic order is just the order the entries are filled in Load, so new
                ' colours must be added in name order for this case to stay alphabetical.
                For n = 1 To 140
                    ' After this loop pointer holds each index 1 to 140 exactly once. swap only
                    ' exchanges slots, so that property survives every later sort.
                    pointer(n) = n
                Next

            Case "red"
                ' This is a bubble sort over pointer(1..140), and m + 1 never passes 140. The keys
                ' come from each brush's colour, which is the colour the swatch is filled with.
                ' The strict > swaps only unequal keys, so ties keep the order left by the
                ' previous sort. For example, colours with equal red stay alphabetical if the
                ' alphabetic sort ran last.
                For n = 139 To 1 Step -1
                    ' Each pass with bound n carries the largest key among slots 1 to n + 1 into
                    ' slot n + 1, so the next pass can stop one slot earlier. The 139 passes make
                    ' 139 + 138 + ... + 1 = 9730 comparisons in all.
                    For m = 1 To n
                        ' Ascending order puts the smallest red component first. Black and Blue (R
                        ' = 0) come before Red (R = 255).
                        If (list(pointer(m)).brush.Color.R > list(pointer(m + 1)).brush.Color.R) Then
                            ' Only pointer slots are exchanged, so list keeps its Load order and
                            ' the alphabetic case can rebuild it from indices alone.
                            swap(m, m + 1)
                        End If
                    Next
                Next

            Case "green"
                ' This is the same bubble sort as the red case, keyed on the green component, and
                ' ties keep the order left by the previous sort.
                For n = 139 To 1 Step -1
                    For m = 1 To n
                        ' Lime (G = 255) ends in the last slots and Red or Blue (G = 0) in the
                        ' first.
                        If (list(pointer(m)).brush.Color.G > list(pointer(m + 1)).brush.Color.G) Then
                            swap(m, m + 1)
                        End If
                    Next
                Next

            Case "blue"
                ' This is the same pass structure again, keyed on the blue component.
                For n = 139 To 1 Step -1
                    For m = 1 To n
                        ' Blue, White and Aqua (B = 255) move towards the end, and Black, Red and
                        ' Yellow (B = 0) towards the start.
                        If (list(pointer(m)).brush.Color.B > list(pointer(m + 1)).brush.Color.B) Then
                            swap(m, m + 1)
                        End If
                    Next
                Next

            ' GetHue returns 0 for greys, black and white, so they sort among the reds at the
            ' start.
            Case "hue"
                ' Hue is an angle in degrees from 0 up to but not including 360, so the grid runs
                ' red, yellow, green, cyan, blue, magenta. Red is 0, Lime 120 and Blue 240.
                For n = 139 To 1 Step -1
                    For m = 1 To n
                        ' Hue keys are Single values, so two colours tie only when their hues are
                        ' exactly equal, such as the greys that all return 0.
                        If (list(pointer(m)).brush.Color.GetHue > list(pointer(m + 1)).brush.Color.GetHue) Then
                            swap(m, m + 1)
                        End If
                    Next
                Next

            Case "saturation"
                ' Saturation runs from 0 for greys to 1 for fully saturated colours such as Red or
                ' Lime.
                For n = 139 To 1 Step -1
                    For m = 1 To n
                        ' Black, White, every grey and Transparent all have saturation 0, so they
                        ' fill the first slots together, in the order the previous sort left them.
                        If (list(pointer(m)).brush.Color.GetSaturation > list(pointer(m + 1)).brush.Color.GetSaturation) Then
                            swap(m, m + 1)
                        End If
                    Next
                Next

            Case "brightness"
                ' Brightness runs from 0 for Black to 1 for White. It uses the formula shown in
                ' panel, so this order matches where the text colour switches from white to black.
                For n = 139 To 1 Step -1
                    For m = 1 To n
                        ' White and Transparent both reach 1.0 and end in the last slots. Black,
                        ' at 0, ends in slot 1.
                        If (list(pointer(m)).brush.Color.GetBrightness > list(pointer(m + 1)).brush.Color.GetBrightness) Then
                            swap(m, m + 1)
                        End If
                    Next
                Next
        End Select
        ' Only pointer changed, so the picture box must be invalidated before the new order shows.
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Exchanges two slots of pointer; the list entries themselves never move.
    ''' </summary>
    Private Sub swap(ByVal a, ByVal b)
        ' a and b are slot numbers in pointer, 1 to 140, not list indices.
        Dim temp As Integer
        ' The old value of slot a is kept in temp because the next line overwrites it before slot
        ' b can receive it.
        temp = pointer(a)
        pointer(a) = pointer(b)
        pointer(b) = temp
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Rebuilds the Load order, which also undoes any earlier colour sort.
        sort("alphabetic")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Colour sorts work on the current order, so pressing Green and then Red gives red order
        ' with equal-red colours left in green order.
        sort("red")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Colours with equal green components keep the order the previous button left them in.
        sort("green")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' After this, equal-blue colours stay in the order left by whichever sort ran last.
        sort("blue")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Greys, black and white share hue 0, so this button leaves them at the start in the order
        ' the last sort gave them.
        sort("hue")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Greys, black, white and Transparent fill the start of the grid, and vivid colours such
        ' as Red and Lime move to the end.
        sort("saturation")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Dark colours fill the first column and light ones the last. Text changes from white to
        ' black at the point where brightness reaches 0.55.
        sort("brightness")
    End Sub
End Class
End Namespace
