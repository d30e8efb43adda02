' Draws plotter registration marks onto a DynamicPDF page by appending page elements to it. Every
' setting is read through ReadString, ReadFloat, ReadInt or ReadBool, keyed by StringTable
' lookups, and combined with the form's layout fields. The marker type string picks one of five
' shape families. Two counts decide which corner marks appear and how many intermediate marks run
' between them. Further booleans add backing shapes in MarkerKolorOB, a longer intermediate bar
' and a vertical guide line. Each position is the base point (the 65434 and 65586 values) plus an
' X shift, a Y shift or a multiple of a step. Backing shapes are always added before their
' coloured mark, so the mark is drawn over them.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Drawing.Printing

Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' These are Single values in the same page units as the other layout fields. DodajMarkery
    ''' refreshes _halfLineWidth and _innerMarkerOffset on every call. _guideLineWidth is assigned
    ''' only when the guide-line option is true, so otherwise it keeps whatever value it already
    ''' held.
    ''' </summary>
    Private _halfLineWidth, _innerMarkerOffset, _guideLineWidth As Single

    ''' <summary>
    ''' Adds the registration marks for the selected plotter type to MyPage. It only appends
    ''' elements and never removes any, so calling it twice on the same page doubles every mark. The
    ''' layout fields (_marginOffset, _markerSizeRounded, _elementWidth, _elementHeight,
    ''' _columnMarkerStep, _rowMarkerStep, _pageLength), _isAutoFit and both colours must be set before
    ''' the call. Only _halfLineWidth and _innerMarkerOffset are computed here. A type string that
    ''' matches none of the compared values leaves the page unchanged.
    ''' </summary>
    Sub DodajMarkery(ByVal MyPage As ceTe.DynamicPDF.Page)

        _halfLineWidth = ReadFloat(StringTable.StringTable.LookupString(64414)) / 2F
        ' This offset centres a square whose side is the 64414 value inside a span of
        ' _marginOffset measured from a cell's top-left corner. For example, _marginOffset 10 and
        ' a 64414 value of 4 give (10 − 4) / 2 = 3, so the square covers 3..7 on each axis. If the
        ' 64414 value exceeds _marginOffset, the offset is negative and the inner square starts
        ' before the cell corner.
        _innerMarkerOffset = (_marginOffset - ReadFloat(StringTable.StringTable.LookupString(64414))) / 2F


        ' The frame is drawn only for type 6196, and no later branch tests 6196. That type
        ' therefore gets just the frame: no corner marks, intermediates or guide line. The frame
        ' starts at the origin cell's centre (base + s/2, where s is _markerSizeRounded). Its
        ' width, _marginOffset + 2×65668 + _elementWidth, is exactly the X shift of the X-shifted
        ' mark, so the right edge lands on that mark's cell centre. The height does the same with
        ' the Y terms.
        If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6196) Then

            ' In VB, Not binds tighter than And, and And tighter than Or, so this reads (flag And
            ' Not _isAutoFit) Or _isAutoFit. That is true when the 64856 flag is true or when
            ' _isAutoFit is true. Only flag False together with _isAutoFit False skips the backing
            ' shape. And and Or do not short-circuit, so ReadBool runs in every case. The same
            ' test guards every MarkerKolorOB shape further down.
            If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                ' This is the backing frame in MarkerKolorOB, with the 64376 value as its last
                ' argument. It covers the same rectangle as the coloured frame that follows and is
                ' added first, so the coloured frame lies over it.
                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded / 2, _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), MarkerKolorOB, ReadFloat(StringTable.StringTable.LookupString(64376))))

            End If

            ' The coloured frame is added for type 6196 whatever the flag says. Its final argument
            ' is the 64414 value, the same value used for path stroke widths, inner-square sides
            ' and circle diameters in the other types.
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded / 2, _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), MarkerKolor, ReadFloat(StringTable.StringTable.LookupString(64414))))

        End If

        ' The origin mark sits at the base point and needs a 64452 count of at least 1. Each mark
        ' cell is s square, with its top-left at the given point. The Y-shifted marks below depend
        ' only on the 64492 count. For example, a 64452 count of 0 with a 64492 count of 2 still
        ' draws the Y-shifted mark and the mark shifted on both axes.
        If ReadInt(StringTable.StringTable.LookupString(64452)) >= 1 Then

            ' ReadString is called again for every comparison. The three square-cell types share
            ' one backing square here, and the nested tests then choose the stroke shape laid over
            ' it.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Or ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Or ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                End If

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Then

                    ' For type 2992 at the origin, the path starts at its constructor point (x+s,
                    ' y). Each LineSubPath continues it: down to (x+s, y+s), then left to (x,
                    ' y+s). This traces the cell's right and bottom edges, with the corner at
                    ' bottom-right. No fill colour is passed, and the stroke width is the 64414
                    ' value.
                    Dim Path As New ceTe.DynamicPDF.PageElements.Path(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)), MarkerKolor, Nothing, ReadFloat(StringTable.StringTable.LookupString(64414)), ceTe.DynamicPDF.LineStyle.Solid, False)

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded))

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded))

                    MyPage.Elements.Add(Path)

                End If

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                    ' For type 56930 at the origin, the path runs from (x, y+s) up to (x, y) and
                    ' then right to (x+s, y). This traces the left and top edges, with the corner
                    ' at top-left, which is the opposite corner to the one type 2992 uses here.
                    Dim Path As New ceTe.DynamicPDF.PageElements.Path(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded, MarkerKolor, Nothing, ReadFloat(StringTable.StringTable.LookupString(64414)), ceTe.DynamicPDF.LineStyle.Solid, False)

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586))))

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586))))

                    MyPage.Elements.Add(Path)

                End If

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                    ' Type 6182 adds a filled square whose side is the 64414 value, placed
                    ' _innerMarkerOffset in from the cell corner on both axes. It sits over the
                    ' s-sized backing square added just above.
                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(65586)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(64414)), ReadFloat(StringTable.StringTable.LookupString(64414)), 0F, MarkerKolor))

                End If

            End If

            ' Type 67760 uses circles centred on the cell centre (x+s/2, y+s/2). The backing
            ' circle has radius s/2, so it fills the cell. The coloured circle has radius half the
            ' 64414 value, so its diameter equals that value.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(67760) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded / 2, _markerSizeRounded / 2, MarkerKolorOB, MarkerKolorOB, 0F))

                End If

                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(64414)) / 2F, MarkerKolor, MarkerKolor, 0F))

            End If

        End If

        ' The X-shifted mark needs a 64452 count of at least 2. Its cell's left edge is X1 = base
        ' X + _marginOffset + 2×65668 + _elementWidth. For example, base X 20, _marginOffset 10, a
        ' 65668 value of 5 and _elementWidth 300 give X1 = 20 + 10 + 10 + 300 = 340.
        If ReadInt(StringTable.StringTable.LookupString(64452)) > 1 Then

            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Or ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    ' The X-shifted position is base X + _marginOffset + 2 × the 65668 value +
                    ' _elementWidth. The Y-shifted position is base Y + _marginOffset + 2 × the
                    ' 65728 value + _elementHeight. Both sums are written out in full in every
                    ' element that uses them, so editing one copy moves only that piece of the
                    ' mark.
                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                End If

                ' For type 2992 at X1, the path runs (X1, y) → (X1, y+s) → (X1+s, y+s). This
                ' traces the left and bottom edges, with the corner at bottom-left, mirroring the
                ' origin mark's bottom-right corner across the layout.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Then

                    Dim Path As New ceTe.DynamicPDF.PageElements.Path(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)), MarkerKolor, Nothing, ReadFloat(StringTable.StringTable.LookupString(64414)), ceTe.DynamicPDF.LineStyle.Solid, False)

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded))

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded))

                    MyPage.Elements.Add(Path)

                End If

                ' Type 6182 places its inner square at X1 + _innerMarkerOffset, using the same
                ' offset on Y as at the origin.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(65586)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(64414)), ReadFloat(StringTable.StringTable.LookupString(64414)), 0F, MarkerKolor))

                End If

            End If

            ' Type 56930 starts its X-shifted cell at X1 minus the 64376 value, for both the
            ' backing square and the path. For example, with X1 at 340 and a 64376 value of 2, the
            ' cell starts at 338.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) - ReadFloat(StringTable.StringTable.LookupString(64376)), ReadFloat(StringTable.StringTable.LookupString(65586)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                End If

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                    ' The path runs (X2, y) → (X2+s, y) → (X2+s, y+s), where X2 is X1 minus the
                    ' 64376 value. This traces the top and right edges, with the corner at
                    ' top-right.
                    Dim Path As New ceTe.DynamicPDF.PageElements.Path(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) - ReadFloat(StringTable.StringTable.LookupString(64376)), ReadFloat(StringTable.StringTable.LookupString(65586)), MarkerKolor, Nothing, ReadFloat(StringTable.StringTable.LookupString(64414)), ceTe.DynamicPDF.LineStyle.Solid, False)

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) - ReadFloat(StringTable.StringTable.LookupString(64376)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586))))

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) - ReadFloat(StringTable.StringTable.LookupString(64376)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded))

                    MyPage.Elements.Add(Path)

                End If

            End If

            ' Type 67760 centres both circles on (X1 + s/2, y + s/2). The backing circle has
            ' radius s/2 and the coloured one half the 64414 value.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(67760) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded / 2, _markerSizeRounded / 2, MarkerKolorOB, MarkerKolorOB, 0F))

                End If

                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(64414)) / 2F, MarkerKolor, MarkerKolor, 0F))

            End If

        End If


        ' The Y-shifted mark sits at Y1 = base Y + _marginOffset + 2×65728 + _elementHeight. It
        ' needs a 64492 count of at least 1, and the 64452 count is not checked. For example, base
        ' Y 20, _marginOffset 10, a 65728 value of 5 and _elementHeight 400 give Y1 = 440.
        If ReadInt(StringTable.StringTable.LookupString(64492)) >= 1 Then

            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Or ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                End If

                ' For type 2992 at Y1, the path runs (x, Y1) → (x+s, Y1) → (x+s, Y1+s). This
                ' traces the top and right edges, with the corner at top-right.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Then

                    Dim Path As New ceTe.DynamicPDF.PageElements.Path(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), MarkerKolor, Nothing, ReadFloat(StringTable.StringTable.LookupString(64414)), ceTe.DynamicPDF.LineStyle.Solid, False)

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728))))

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded))

                    MyPage.Elements.Add(Path)

                End If

                ' Type 6182 places its inner square _innerMarkerOffset inside the Y1 cell on both
                ' axes.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(64414)), ReadFloat(StringTable.StringTable.LookupString(64414)), 0F, MarkerKolor))

                End If

            End If

            ' Type 56930 pulls this cell back in Y by the 64376 value, to Y2 = Y1 − that value,
            ' for both the backing square and the path.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - ReadFloat(StringTable.StringTable.LookupString(64376)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                End If

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                    ' The path runs (x, Y2) → (x, Y2+s) → (x+s, Y2+s). This traces the left and
                    ' bottom edges, with the corner at bottom-left.
                    Dim Path As New ceTe.DynamicPDF.PageElements.Path(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - ReadFloat(StringTable.StringTable.LookupString(64376)), MarkerKolor, Nothing, ReadFloat(StringTable.StringTable.LookupString(64414)), ceTe.DynamicPDF.LineStyle.Solid, False)

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - ReadFloat(StringTable.StringTable.LookupString(64376)) + _markerSizeRounded))

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - ReadFloat(StringTable.StringTable.LookupString(64376)) + _markerSizeRounded))

                    MyPage.Elements.Add(Path)

                End If

            End If

            ' Type 67760 centres both circles on (x + s/2, Y1 + s/2), with the same two radii as
            ' at the origin.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(67760) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded / 2, _markerSizeRounded / 2, MarkerKolorOB, MarkerKolorOB, 0F))

                End If

                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(64414)) / 2F, MarkerKolor, MarkerKolor, 0F))


            End If

        End If

        ' The mark shifted on both axes sits at (X1, Y1). It needs a 64492 count of at least 2,
        ' and the 64452 count is not consulted here.
        If ReadInt(StringTable.StringTable.LookupString(64492)) > 1 Then

            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Or ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                End If

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Then

                    ' For type 2992, the path runs (X1, Y1+s) → (X1, Y1) → (X1+s, Y1). This traces
                    ' the left and top edges, with the corner at top-left. The four 2992 corners
                    ' thus point bottom-right, bottom-left, top-right and top-left, each toward
                    ' the area the marks enclose.
                    Dim Path As New ceTe.DynamicPDF.PageElements.Path(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded, MarkerKolor, Nothing, ReadFloat(StringTable.StringTable.LookupString(64414)), ceTe.DynamicPDF.LineStyle.Solid, False)

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728))))

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728))))

                    MyPage.Elements.Add(Path)

                End If

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                    ' Type 6182 places its inner square at (X1 + _innerMarkerOffset, Y1 +
                    ' _innerMarkerOffset).
                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(64414)), ReadFloat(StringTable.StringTable.LookupString(64414)), 0F, MarkerKolor))

                End If

            End If

            ' For type 56930, the backing square is set at (X1 − t, Y1 − t), where t is the 64376
            ' value.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) - ReadFloat(StringTable.StringTable.LookupString(64376)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - ReadFloat(StringTable.StringTable.LookupString(64376)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                End If

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                    ' This path is built from X1, not X1 − t. It runs from (X1, Y2) down to (X1,
                    ' Y2+s), then left to (X1 − s, Y2+s). The corner is therefore at the
                    ' bottom-right of a span ending at X1, while the backing square covers X1 − t
                    ' to X1 − t + s.
                    Dim Path As New ceTe.DynamicPDF.PageElements.Path(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - ReadFloat(StringTable.StringTable.LookupString(64376)), MarkerKolor, Nothing, ReadFloat(StringTable.StringTable.LookupString(64414)), ceTe.DynamicPDF.LineStyle.Solid, False)

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - ReadFloat(StringTable.StringTable.LookupString(64376)) + _markerSizeRounded))

                    Path.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) - _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - ReadFloat(StringTable.StringTable.LookupString(64376)) + _markerSizeRounded))

                    MyPage.Elements.Add(Path)

                End If

            End If

            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(67760) Then

                If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                    ' Type 67760 centres both circles on (X1 + s/2, Y1 + s/2).
                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded / 2, _markerSizeRounded / 2, MarkerKolorOB, MarkerKolorOB, 0F))

                End If

                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + _elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(64414)) / 2F, MarkerKolor, MarkerKolor, 0F))

            End If

        End If

        ' licz_side is the counter for both intermediate loops below. Each For restarts it at 1.
        Dim licz_side As Integer = 0

        ' These are the intermediate marks along the Y1 row, one for each licz_side from 1 to the
        ' 64492 count minus 2. The upper bound is evaluated once, when the loop starts. Mark i's
        ' reference x is base X + _columnMarkerStep·i. For example, a count of 5 with step 100
        ' from base X 20 gives x = 120, 220 and 320. A count of 2 or less draws none.
        If ReadInt(StringTable.StringTable.LookupString(64492)) > 2 Then

            For licz_side = 1 To ReadInt(StringTable.StringTable.LookupString(64492)) - 2

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Then

                    ' sb_PosrednieKrotkie chooses between two bar widths. When it is False, the
                    ' bar runs from x+s/2 to x+3s/2 (length s) over a backing square at x+s/2.
                    ' When it is True, the bar runs from x to x+2s over a 2s×s backing rectangle
                    ' at x. Both bars are centred on x+s, where the stem added below stands. For
                    ' example, with x 220 and s 6, the bar covers 223..229 or 220..232, both
                    ' around 226.
                    If sb_PosrednieKrotkie.Value = False Then

                        If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                        End If

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                    End If

                    If sb_PosrednieKrotkie.Value = True Then

                        If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), 2 * _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                        End If

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                    End If

                    ' This stem is added for either bar width. It runs vertically at x+s from Y1
                    ' down to Y1+s, so it hangs below the bar lying along Y1 and forms a T.
                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                End If

                ' Type 56930 intermediates are centred on x itself and raised by s, so the backing
                ' cell starts at Y1 − s. The bar lies along Y1 from x − s/2 to x + s/2, or from x
                ' − s to x + s when sb_PosrednieKrotkie is True. The stem below rises at x from Y1
                ' − s to Y1, giving an inverted T.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                    If sb_PosrednieKrotkie.Value = False Then

                        If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side - _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - _markerSizeRounded, _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                        End If

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side - _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                    End If

                    If sb_PosrednieKrotkie.Value = True Then

                        If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side - _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - _markerSizeRounded, 2 * _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                        End If

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side - _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                    End If

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) - _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                End If

                ' Type 6182 intermediates copy the corner-mark layout: an s backing square at (x,
                ' Y1) and the inner square _innerMarkerOffset inside it.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                    If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                    End If

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(64414)), ReadFloat(StringTable.StringTable.LookupString(64414)), 0F, MarkerKolor))

                End If

                ' Type 67760 intermediates are circle pairs centred on (x + s/2, Y1 + s/2), with
                ' the backing radius s/2 and the coloured radius half the 64414 value.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(67760) Then

                    If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded / 2, _markerSizeRounded / 2, MarkerKolorOB, MarkerKolorOB, 0F))

                    End If

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _columnMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + _elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(64414)) / 2F, MarkerKolor, MarkerKolor, 0F))

                End If

            Next

        End If

        ' These are the intermediate marks along the base Y row, one for each licz_side from 1 to
        ' the 64452 count minus 2, with reference x = base X + _rowMarkerStep·i. Here the bar
        ' width is chosen by the 65204 flag rather than by sb_PosrednieKrotkie.
        If ReadInt(StringTable.StringTable.LookupString(64452)) > 2 Then

            For licz_side = 1 To ReadInt(StringTable.StringTable.LookupString(64452)) - 2

                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Then

                    ' Type 2992 on this row is flipped vertically compared with the Y1 row. The
                    ' bar lies along base Y + s, from x+s/2 to x+3s/2, or from x to x+2s when the
                    ' 65204 flag is True. The stem below runs at x+s from base Y to base Y + s, so
                    ' it rises above the bar.
                    If ReadBool(StringTable.StringTable.LookupString(65204)) = False Then

                        If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                            ' Intermediates on this row are spaced by _rowMarkerStep, and those
                            ' on the Y-shifted row by _columnMarkerStep. The two rows are spaced
                            ' independently.
                            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                        End If

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                    End If

                    If ReadBool(StringTable.StringTable.LookupString(65204)) = True Then

                        If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)), 2 * _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                        End If

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                    End If

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                End If

                ' Type 56930 on this row puts the bar along base Y itself, centred on x with
                ' half-length s/2, or s when the 65204 flag is True. The stem drops at x from base
                ' Y to base Y + s, so the mark occupies the cell below base Y rather than being
                ' raised as on the Y1 row.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                    If ReadBool(StringTable.StringTable.LookupString(65204)) = False Then

                        If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side - _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                        End If

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side - _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)), ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                    End If

                    If ReadBool(StringTable.StringTable.LookupString(65204)) = True Then

                        If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side - _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)), 2 * _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                        End If

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side - _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65586)), ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                    End If

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)), ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(64414)), MarkerKolor))

                End If

                ' Type 6182 uses an s backing square at (x, base Y) and the inner square offset by
                ' _innerMarkerOffset on both axes.
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                    If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side, ReadFloat(StringTable.StringTable.LookupString(65586)), _markerSizeRounded, _markerSizeRounded, 0F, MarkerKolorOB))

                    End If

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(65586)) + _innerMarkerOffset, ReadFloat(StringTable.StringTable.LookupString(64414)), ReadFloat(StringTable.StringTable.LookupString(64414)), 0F, MarkerKolor))

                End If

                ' Type 67760 uses circle pairs centred on (x + s/2, base Y + s/2).
                If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(67760) Then

                    If ReadBool(StringTable.StringTable.LookupString(64856)) And Not _isAutoFit Or _isAutoFit Then

                        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded / 2, _markerSizeRounded / 2, MarkerKolorOB, MarkerKolorOB, 0F))

                    End If

                    MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _rowMarkerStep * licz_side + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(64414)) / 2F, MarkerKolor, MarkerKolor, 0F))

                End If

            Next

        End If

        ' Optional guide line, stroked with the 64618 value held in _guideLineWidth. Its ends are
        ' symmetric: it starts _marginOffset + k·s past base Y and stops the same distance before
        ' _pageLength − base Y. k is 3 for type 56930 and 2 for the other types. Example: with
        ' _pageLength 1000, base Y 20, _marginOffset 10 and s 6, type 56930 runs 48..952 and the
        ' others run 42..958. A type that matches none of the four branches gets no line even when
        ' this option is true.
        If ReadBool(StringTable.StringTable.LookupString(64662)) Then

            ' The stroke width is read once, before the type branches, and whichever branch
            ' matches uses it.
            _guideLineWidth = ReadFloat(StringTable.StringTable.LookupString(64618))

            ' Type 56930 centres the stroke on base X exactly, so half the stroke width lies to
            ' the left of base X.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then

                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + _markerSizeRounded + _markerSizeRounded + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65434)), _printPaperHeight - ReadFloat(StringTable.StringTable.LookupString(65586)) - _marginOffset - _markerSizeRounded - _markerSizeRounded - _markerSizeRounded, _guideLineWidth, MarkerKolor))

            End If

            ' Type 2992 shifts the line right by half the stroke width, so a stroke centred on
            ' that x has its left edge on base X. For example, width 2 at base X 20 covers 20..22.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Then

                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _guideLineWidth / 2F, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + _markerSizeRounded + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65434)) + _guideLineWidth / 2F, _printPaperHeight - ReadFloat(StringTable.StringTable.LookupString(65586)) - _marginOffset - _markerSizeRounded - _markerSizeRounded, _guideLineWidth, MarkerKolor))

            End If

            ' Type 6182 centres the line at base X + s/2, the middle of the s-wide column that the
            ' backing squares of the left-hand marks occupy.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Then

                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + _markerSizeRounded + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, _printPaperHeight - ReadFloat(StringTable.StringTable.LookupString(65586)) - _marginOffset - _markerSizeRounded - _markerSizeRounded, _guideLineWidth, MarkerKolor))

            End If

            ' Type 67760 uses the same x as 6182, which is also the x of the circle centres in
            ' that column.
            If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(67760) Then

                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + _markerSizeRounded + _markerSizeRounded, ReadFloat(StringTable.StringTable.LookupString(65434)) + _markerSizeRounded / 2, _printPaperHeight - ReadFloat(StringTable.StringTable.LookupString(65586)) - _marginOffset - _markerSizeRounded - _markerSizeRounded, _guideLineWidth, MarkerKolor))

            End If


        End If

    End Sub

End Class
End Namespace
