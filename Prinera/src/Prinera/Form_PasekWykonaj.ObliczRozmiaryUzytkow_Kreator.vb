' Computes padded sizes (the BruttoH_* and BruttoV_* variables) for a ladder of formats from DL
' and A7 up to A1. The chosen ladder depends on SheetData.WybranyTyp, the last character of
' SheetData.ZaznaczonyFormat and SheetData.AktywujRozkladKladki. A base size is read from
' SheetData, padded by twice Form_Glowna.NUD_Sl_i, and multiplied by small factors for each larger
' format. Type 2 swaps the x and y sources used by types 1 and 3. A final pass raises each
' A-format value to at least that format's own single-piece size plus the same padding. Results
' are held in variables declared outside this method, so code that reads them must run after this
' method, and SheetData and NUD_Sl_i must be set before it.
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Management
Imports Prinera.ModuleSQL
Imports Prinera.ModulePDF
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Works by side effect only. Just virt_BruttoH and virt_BruttoV are reset, so any Brutto
    ''' variable the chosen branch does not assign keeps the value it had before the call. That kept
    ''' value is then only compared against the lower bounds at the end of its branch.
    ''' </summary>
    Sub ObliczRozmiaryUzytkow_Kreator()

        'bruttoV i H wirtualne to falcówka składki bez spadów, jest wykorzystywane do obliczania rozmiarów użytków

        virt_BruttoH = 0
        ' After this reset, a WybranyTyp other than 1, 2 or 3 leaves both bases at 0 and every
        ' Brutto variable as it was.
        virt_BruttoV = 0

        ' Types 1 and 3 share one orientation: x sources feed H and y sources feed V. The format
        ' blocks are separate If statements rather than ElseIf, so if more than one condition
        ' held, a later block would overwrite what an earlier one set.
        If SheetData.WybranyTyp = 1 Or SheetData.WybranyTyp = 3 Then

            ' Default base from Sx9sx and Sy9sy. For example, Sx9sx 100 with NUD_Sl_i at 3 gives
            ' 100 + 2*3 = 106. DL keeps this value unless the first format block or the flag-on A5
            ' block below replaces it.
            virt_BruttoH = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            virt_BruttoV = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            BruttoH_DL = virt_BruttoH
            BruttoV_DL = virt_BruttoV


            'kładka A6
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49128) Then

                ' This block does not test AktywujRozkladKladki, so it runs whether the flag is on
                ' or off. Each larger format doubles H and V in turn. Example: Px9px 74, Py9py 105
                ' and padding 3 give 80 by 111. A6 is then 80 by 222, A5 160 by 222, A4 160 by
                ' 444, A3 320 by 444, A2 320 by 888 and A1 640 by 888.
                virt_BruttoH = SheetData.Px9px + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Py9py + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A7 = virt_BruttoH
                BruttoV_A7 = virt_BruttoV

                BruttoH_DL = 2 * virt_BruttoH
                ' DL uses a factor that is not a power of two. With the example V of 111,
                ' (4*111)/3 = 148, so DL is 160 by 148. Other inputs can give a fractional Single
                ' here.
                BruttoV_DL = (4 * virt_BruttoV) / 3

                BruttoH_A6 = 1 * virt_BruttoH
                BruttoV_A6 = 2 * virt_BruttoV

                BruttoH_A5 = 2 * virt_BruttoH
                BruttoV_A5 = 2 * virt_BruttoV

                BruttoH_A4 = 2 * virt_BruttoH
                BruttoV_A4 = 4 * virt_BruttoV

                BruttoH_A3 = 4 * virt_BruttoH
                BruttoV_A3 = 4 * virt_BruttoV

                BruttoH_A2 = 4 * virt_BruttoH
                BruttoV_A2 = 8 * virt_BruttoV

                BruttoH_A1 = 8 * virt_BruttoH
                BruttoV_A1 = 8 * virt_BruttoV

            End If

            'kładka A5
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49108) And Not SheetData.AktywujRozkladKladki Then

                ' Runs only with the flag off; its flag-on counterpart appears further down, and
                ' for one format at most one of the pair runs. The base from Ax9ax/Ay9ay becomes
                ' the A6 size, and A7 and DL are left untouched.
                virt_BruttoH = SheetData.Ax9ax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Ay9ay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A6 = virt_BruttoH
                BruttoV_A6 = virt_BruttoV

                BruttoH_A5 = 2 * virt_BruttoH
                BruttoV_A5 = 1 * virt_BruttoV

                BruttoH_A4 = 2 * virt_BruttoH
                BruttoV_A4 = 2 * virt_BruttoV

                BruttoH_A3 = 4 * virt_BruttoH
                BruttoV_A3 = 2 * virt_BruttoV

                BruttoH_A2 = 4 * virt_BruttoH
                BruttoV_A2 = 4 * virt_BruttoV

                BruttoH_A1 = 8 * virt_BruttoH
                BruttoV_A1 = 4 * virt_BruttoV

            End If

            'kładka A4
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49088) And Not SheetData.AktywujRozkladKladki Then

                ' The base from BxAx9bxbax/ByAy9byay becomes A5. The factors continue as 1x2, 2x2,
                ' 2x4 and 4x4 up to A1. Formats below A5 keep earlier values until the lower-bound
                ' pass.
                virt_BruttoH = SheetData.BxAx9bxbax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.ByAy9byay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A5 = virt_BruttoH
                BruttoV_A5 = virt_BruttoV

                BruttoH_A4 = 1 * virt_BruttoH
                BruttoV_A4 = 2 * virt_BruttoV

                BruttoH_A3 = 2 * virt_BruttoH
                BruttoV_A3 = 2 * virt_BruttoV

                BruttoH_A2 = 2 * virt_BruttoH
                BruttoV_A2 = 4 * virt_BruttoV

                BruttoH_A1 = 4 * virt_BruttoH
                BruttoV_A1 = 4 * virt_BruttoV

            End If

            'kładka A3
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49068) And Not SheetData.AktywujRozkladKladki Then

                ' The base from Cx9cx/Cy9cy becomes A4, and only A4 through A1 are assigned.
                virt_BruttoH = SheetData.Cx9cx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Cy9cy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A4 = virt_BruttoH
                BruttoV_A4 = virt_BruttoV

                BruttoH_A3 = 2 * virt_BruttoH
                BruttoV_A3 = 1 * virt_BruttoV

                BruttoH_A2 = 2 * virt_BruttoH
                BruttoV_A2 = 2 * virt_BruttoV

                BruttoH_A1 = 4 * virt_BruttoH
                BruttoV_A1 = 2 * virt_BruttoV

            End If

            'kładka A2
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49048) And Not SheetData.AktywujRozkladKladki Then

                ' The base from Dx9dx/Dy9dy becomes A3, and only A3 through A1 are assigned.
                virt_BruttoH = SheetData.Dx9dx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Dy9dy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A3 = virt_BruttoH
                BruttoV_A3 = virt_BruttoV

                BruttoH_A2 = 1 * virt_BruttoH
                BruttoV_A2 = 2 * virt_BruttoV

                BruttoH_A1 = 2 * virt_BruttoH
                BruttoV_A1 = 2 * virt_BruttoV

            End If

            'kładka A1
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49028) And Not SheetData.AktywujRozkladKladki Then

                ' The base from Ex9ex/Ey9ey becomes A2. A1 doubles only H.
                virt_BruttoH = SheetData.Ex9ex + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Ey9ey + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A2 = virt_BruttoH
                BruttoV_A2 = virt_BruttoV

                BruttoH_A1 = 2 * virt_BruttoH
                BruttoV_A1 = virt_BruttoV

            End If

            'kładka A0
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49008) And Not SheetData.AktywujRozkladKladki Then

                ' Only A1 is assigned, directly from Fx9fx/Fy9fy.
                virt_BruttoH = SheetData.Fx9fx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Fy9fy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A1 = virt_BruttoH
                BruttoV_A1 = virt_BruttoV

            End If


            'Pod spad zwiększona

            'kładka A5
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49108) And SheetData.AktywujRozkladKladki Then

                ' With the flag on, the bases mix sources: H comes from Ax9ax but V from Sy9sy.
                ' The V factors step through 3/2, 3 and 6. Example: V 111 gives 166.5 for A6 and
                ' A5, 333 for A4 and A3, and 666 for A2 and A1.
                virt_BruttoH = SheetData.Ax9ax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A6 = virt_BruttoH
                BruttoV_A6 = (3 * virt_BruttoV) / 2

                BruttoH_A5 = 2 * virt_BruttoH
                BruttoV_A5 = (3 * virt_BruttoV) / 2

                BruttoH_A4 = 2 * virt_BruttoH
                BruttoV_A4 = (3 * virt_BruttoV)


                ' DL here is twice H by the unscaled V, replacing the default set from Sx9sx and
                ' Sy9sy.
                BruttoH_DL = 2 * virt_BruttoH
                BruttoV_DL = virt_BruttoV

                BruttoH_A3 = 4 * virt_BruttoH
                BruttoV_A3 = 3 * virt_BruttoV

                BruttoH_A2 = 4 * virt_BruttoH
                BruttoV_A2 = 6 * virt_BruttoV

                BruttoH_A1 = 8 * virt_BruttoH
                BruttoV_A1 = 6 * virt_BruttoV

            End If

            'kładka A4
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49088) And SheetData.AktywujRozkladKladki Then

                ' The remaining flag-on blocks all start from Sx9sx/Sy9sy. Each assigns only from
                ' its own format upward: this one from A5, the next from A4, and so on.
                virt_BruttoH = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A5 = virt_BruttoH
                BruttoV_A5 = (3 * virt_BruttoV) / 2

                BruttoH_A4 = virt_BruttoH
                BruttoV_A4 = (3 * virt_BruttoV)

                BruttoH_A3 = 2 * virt_BruttoH
                BruttoV_A3 = (3 * virt_BruttoV)

                BruttoH_A2 = 2 * virt_BruttoH
                BruttoV_A2 = (6 * virt_BruttoV)

                BruttoH_A1 = 4 * virt_BruttoH
                BruttoV_A1 = (6 * virt_BruttoV)

            End If

            'kładka A3
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49068) And SheetData.AktywujRozkladKladki Then

                ' Gives A4 through A1 the same values as the flag-on A4 block above, but leaves A5
                ' untouched.
                virt_BruttoH = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)


                BruttoH_A4 = virt_BruttoH
                BruttoV_A4 = (3 * virt_BruttoV)

                BruttoH_A3 = 2 * virt_BruttoH
                BruttoV_A3 = (3 * virt_BruttoV)

                BruttoH_A2 = 2 * virt_BruttoH
                BruttoV_A2 = (6 * virt_BruttoV)

                BruttoH_A1 = 4 * virt_BruttoH
                BruttoV_A1 = (6 * virt_BruttoV)

            End If

            'kładka A2
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49048) And SheetData.AktywujRozkladKladki Then

                ' Assigns A3, A2 and A1 only. A3 and A2 share the same H here.
                virt_BruttoH = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A3 = 2 * virt_BruttoH
                BruttoV_A3 = (3 * virt_BruttoV)

                BruttoH_A2 = 2 * virt_BruttoH
                BruttoV_A2 = (6 * virt_BruttoV)

                BruttoH_A1 = 4 * virt_BruttoH
                BruttoV_A1 = (6 * virt_BruttoV)

            End If

            'kładka A1
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49028) And SheetData.AktywujRozkladKladki Then

                ' Assigns only A2 and A1. When the flag is on and the format matches the A0
                ' lookup, no block in this branch matches, so only the defaults and the bounds
                ' below apply.
                virt_BruttoH = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A2 = 2 * virt_BruttoH
                BruttoV_A2 = (6 * virt_BruttoV)

                BruttoH_A1 = 4 * virt_BruttoH
                BruttoV_A1 = (6 * virt_BruttoV)

            End If

            ' Lower bounds: each A-format H and V is raised to at least its own base plus the
            ' padding, and larger values are kept. This covers values left from an earlier call or
            ' from branches that skipped a format. Example: Px9px 74 with padding 3 lifts a
            ' BruttoH_A7 below 80 to 80. DL has no bound.
            If BruttoH_A7 < (SheetData.Px9px + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A7 = SheetData.Px9px + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A7 < (SheetData.Py9py + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A7 = SheetData.Py9py + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A6 < (SheetData.Ax9ax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A6 = SheetData.Ax9ax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A6 < (SheetData.Ay9ay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A6 = SheetData.Ay9ay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A5 < (SheetData.BxAx9bxbax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A5 = SheetData.BxAx9bxbax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A5 < (SheetData.ByAy9byay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A5 = SheetData.ByAy9byay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A4 < (SheetData.Cx9cx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A4 = SheetData.Cx9cx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A4 < (SheetData.Cy9cy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A4 = SheetData.Cy9cy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A3 < (SheetData.Dx9dx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A3 = SheetData.Dx9dx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A3 < (SheetData.Dy9dy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A3 = SheetData.Dy9dy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A2 < (SheetData.Ex9ex + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A2 = SheetData.Ex9ex + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A2 < (SheetData.Ey9ey + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A2 = SheetData.Ey9ey + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            ' For A1 with the flag on, this bound is the only place in this branch where
            ' Fx9fx/Fy9fy are used.
            If BruttoH_A1 < (SheetData.Fx9fx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A1 = SheetData.Fx9fx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A1 < (SheetData.Fy9fy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A1 = SheetData.Fy9fy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

        End If

        ' Type 2 mirrors types 1 and 3 with x and y swapped: y sources feed H and x sources feed
        ' V, and each factor pair is swapped to match. This branch never assigns or bounds
        ' BruttoH_A1/BruttoV_A1, and it has no block for the A0 lookup, so those keep their
        ' earlier values.
        If SheetData.WybranyTyp = 2 Then

            ' Example: Sy9sy 150 with padding 3 gives H 156, which DL takes unless a later block
            ' replaces it.
            virt_BruttoH = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            virt_BruttoV = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            BruttoH_DL = virt_BruttoH
            BruttoV_DL = virt_BruttoV

            'kładka A6
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49128) Then

                ' Like the type-1 counterpart, this block runs whatever AktywujRozkladKladki
                ' holds. Here DL H is (4*H)/3 and V doubles; an H of 111 gives a DL H of 148. The
                ' ladder ends at A2.
                virt_BruttoH = SheetData.Py9py + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Px9px + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A7 = virt_BruttoH
                BruttoV_A7 = virt_BruttoV

                BruttoH_DL = (4 * virt_BruttoH) / 3
                BruttoV_DL = 2 * virt_BruttoV

                BruttoH_A6 = 2 * virt_BruttoH
                BruttoV_A6 = 1 * virt_BruttoV

                BruttoH_A5 = 2 * virt_BruttoH
                BruttoV_A5 = 2 * virt_BruttoV

                BruttoH_A4 = 4 * virt_BruttoH
                BruttoV_A4 = 2 * virt_BruttoV

                BruttoH_A3 = 4 * virt_BruttoH
                BruttoV_A3 = 4 * virt_BruttoV

                BruttoH_A2 = 8 * virt_BruttoH
                BruttoV_A2 = 4 * virt_BruttoV

            End If

            'kładka A5
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49108) And Not SheetData.AktywujRozkladKladki Then

                ' The base from Ay9ay/Ax9ax becomes A6. A5 doubles only V, and the factors
                ' continue up to 4x4 at A2.
                virt_BruttoH = SheetData.Ay9ay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Ax9ax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A6 = virt_BruttoH
                BruttoV_A6 = virt_BruttoV

                BruttoH_A5 = virt_BruttoH
                BruttoV_A5 = 2 * virt_BruttoV

                BruttoH_A4 = 2 * virt_BruttoH
                BruttoV_A4 = 2 * virt_BruttoV

                BruttoH_A3 = 2 * virt_BruttoH
                BruttoV_A3 = 4 * virt_BruttoV

                BruttoH_A2 = 4 * virt_BruttoH
                BruttoV_A2 = 4 * virt_BruttoV

            End If

            'kładka A4
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49088) And Not SheetData.AktywujRozkladKladki Then

                ' The base becomes A5, then factors 2x1, 2x2 and 4x2 give A4, A3 and A2.
                virt_BruttoH = SheetData.ByAy9byay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.BxAx9bxbax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A5 = virt_BruttoH
                BruttoV_A5 = virt_BruttoV

                BruttoH_A4 = 2 * virt_BruttoH
                BruttoV_A4 = virt_BruttoV

                BruttoH_A3 = 2 * virt_BruttoH
                BruttoV_A3 = 2 * virt_BruttoV

                BruttoH_A2 = 4 * virt_BruttoH
                BruttoV_A2 = 2 * virt_BruttoV

            End If

            'kładka A3
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49068) And Not SheetData.AktywujRozkladKladki Then

                ' The base becomes A4. A3 doubles V and A2 doubles both sides.
                virt_BruttoH = SheetData.Cy9cy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Cx9cx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A4 = virt_BruttoH
                BruttoV_A4 = virt_BruttoV

                BruttoH_A3 = virt_BruttoH
                BruttoV_A3 = 2 * virt_BruttoV

                BruttoH_A2 = 2 * virt_BruttoH
                BruttoV_A2 = 2 * virt_BruttoV

            End If

            'kładka A2
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49048) And Not SheetData.AktywujRozkladKladki Then

                ' The base becomes A3, and A2 doubles only H.
                virt_BruttoH = SheetData.Dy9dy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Dx9dx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A3 = virt_BruttoH
                BruttoV_A3 = virt_BruttoV

                BruttoH_A2 = 2 * virt_BruttoH
                BruttoV_A2 = virt_BruttoV

            End If

            'kładka A1
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49028) And Not SheetData.AktywujRozkladKladki Then

                ' Only A2 is assigned, straight from the base.
                virt_BruttoH = SheetData.Ey9ey + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Ex9ex + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A2 = virt_BruttoH
                BruttoV_A2 = virt_BruttoV

            End If

            'Pod spad zwiększona

            'kładka A5
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49108) And SheetData.AktywujRozkladKladki Then

                ' Flag-on A5 takes H from Sy9sy and V from Ax9ax, and applies the 3/2, 3 and 6
                ' factors to H instead of V.
                virt_BruttoH = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Ax9ax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A6 = (3 * virt_BruttoH) / 2
                BruttoV_A6 = virt_BruttoV

                BruttoH_A5 = (3 * virt_BruttoH) / 2
                BruttoV_A5 = (2 * virt_BruttoV)

                BruttoH_A4 = (3 * virt_BruttoH)
                BruttoV_A4 = (2 * virt_BruttoV)


                ' DL here is the unscaled H by twice V.
                BruttoH_DL = virt_BruttoH
                BruttoV_DL = (2 * virt_BruttoV)

                BruttoH_A3 = 3 * virt_BruttoH
                BruttoV_A3 = (4 * virt_BruttoV)

                BruttoH_A2 = 6 * virt_BruttoH
                BruttoV_A2 = (4 * virt_BruttoV)

            End If


            'kładka A4
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49088) And SheetData.AktywujRozkladKladki Then

                ' These flag-on blocks start from Sy9sy/Sx9sx and assign only from their own
                ' format up to A2.
                virt_BruttoH = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                BruttoH_A5 = (3 * virt_BruttoH) / 2
                BruttoV_A5 = virt_BruttoV

                BruttoH_A4 = (3 * virt_BruttoH)
                BruttoV_A4 = virt_BruttoV

                BruttoH_A3 = (3 * virt_BruttoH)
                BruttoV_A3 = (2 * virt_BruttoV)

                BruttoH_A2 = (6 * virt_BruttoH)
                BruttoV_A2 = (2 * virt_BruttoV)

            End If

            'kładka A3
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49068) And SheetData.AktywujRozkladKladki Then

                virt_BruttoH = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)


                BruttoH_A4 = (3 * virt_BruttoH)
                BruttoV_A4 = virt_BruttoV

                BruttoH_A3 = (3 * virt_BruttoH)
                BruttoV_A3 = (2 * virt_BruttoV)

                BruttoH_A2 = (6 * virt_BruttoH)
                BruttoV_A2 = (2 * virt_BruttoV)

            End If

            'kładka A2
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49048) And SheetData.AktywujRozkladKladki Then

                virt_BruttoH = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                ' Assigns A3 and A2 only.
                BruttoH_A3 = (3 * virt_BruttoH)
                BruttoV_A3 = (2 * virt_BruttoV)

                BruttoH_A2 = (6 * virt_BruttoH)
                BruttoV_A2 = (2 * virt_BruttoV)

            End If

            'kładka A1
            If Strings.Right(SheetData.ZaznaczonyFormat, 1) = StringTable.StringTable.LookupString(49028) And SheetData.AktywujRozkladKladki Then

                virt_BruttoH = SheetData.Sy9sy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
                virt_BruttoV = SheetData.Sx9sx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)

                ' Only A2 is assigned, at six times H by twice V.
                BruttoH_A2 = (6 * virt_BruttoH)
                BruttoV_A2 = (2 * virt_BruttoV)

            End If


            ' The same lower-bound pass with swapped sources, covering A7 through A2 only. For
            ' example, Py9py 105 and padding 3 raise BruttoH_A7 to at least 111.
            If BruttoH_A7 < (SheetData.Py9py + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A7 = SheetData.Py9py + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A7 < (SheetData.Px9px + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A7 = SheetData.Px9px + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A6 < (SheetData.Ay9ay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A6 = SheetData.Ay9ay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A6 < (SheetData.Ax9ax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A6 = SheetData.Ax9ax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A5 < (SheetData.ByAy9byay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A5 = SheetData.ByAy9byay + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A5 < (SheetData.BxAx9bxbax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A5 = SheetData.BxAx9bxbax + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A4 < (SheetData.Cy9cy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A4 = SheetData.Cy9cy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A4 < (SheetData.Cx9cx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A4 = SheetData.Cx9cx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A3 < (SheetData.Dy9dy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A3 = SheetData.Dy9dy + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A3 < (SheetData.Dx9dx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A3 = SheetData.Dx9dx + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoH_A2 < (SheetData.Ey9ey + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoH_A2 = SheetData.Ey9ey + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

            If BruttoV_A2 < (SheetData.Ex9ex + CSng(2 * Form_Glowna.NUD_Sl_i.Value)) Then
                BruttoV_A2 = SheetData.Ex9ex + CSng(2 * Form_Glowna.NUD_Sl_i.Value)
            End If

        End If

    End Sub

End Class
End Namespace
