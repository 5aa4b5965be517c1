''' <summary>
''' Defines a heater product that is sized only by its type code, builds its product code, and
''' prices it from the reference tables. Initialize fills Info with 33 type codes, each with one
''' placeholder height and length, and sets which versions each type offers. Make_Code turns the
''' prefix template into a code by choosing a letter for the version. Calculate_All uses that code
''' unchanged as the lookup key, copies price, power and weight from the found record, rounds the
''' price and writes a numbered description. Initialize must run first, because Make_Code reads the
''' prefix and the version names from Info.
''' </summary>
Public Class csUnitHeater
    Inherits CalleTix.csRendario

    Public Overrides Sub Initialize()

        Info = Nothing : LotusInfo = Nothing


        With Info
            .sName = "Unit Heater"
            .sFullName = "Тепловентилятор Rendario"
            ' The asterisk is a slot that Make_Code fills with T or M. The type is appended after
            ' the dot, so type 121 in the standard version gives UNIT0.121.
            .sPrefix = "UNI*0." ' Шаблон для продукта (3-аа,с лотусом будет радиатор)
            .bVersion = True ' Продукт имеет сечения
            .sColor = {"001"}
            .sStandartColors = {"001"}
            ' ReDim with an upper bound of 32 creates indices 0 through 32, which is 33 types.
            ReDim .uDimensionType(32)
            .uDimensionType(0).sType = "021"
            .uDimensionType(1).sType = "121"
            .uDimensionType(2).sType = "123"
            .uDimensionType(3).sType = "125"
            .uDimensionType(4).sType = "127"
            .uDimensionType(5).sType = "131"
            .uDimensionType(6).sType = "133"
            .uDimensionType(7).sType = "135"
            .uDimensionType(8).sType = "137"
            .uDimensionType(9).sType = "221"
            .uDimensionType(10).sType = "223"
            .uDimensionType(11).sType = "225"
            .uDimensionType(12).sType = "227"
            .uDimensionType(13).sType = "231"
            .uDimensionType(14).sType = "233"
            .uDimensionType(15).sType = "235"
            .uDimensionType(16).sType = "237"
            .uDimensionType(17).sType = "321"
            .uDimensionType(18).sType = "323"
            .uDimensionType(19).sType = "325"
            .uDimensionType(20).sType = "327"
            .uDimensionType(21).sType = "331"
            .uDimensionType(22).sType = "333"
            .uDimensionType(23).sType = "335"
            .uDimensionType(24).sType = "337"
            .uDimensionType(25).sType = "421"
            .uDimensionType(26).sType = "423"
            .uDimensionType(27).sType = "425"
            .uDimensionType(28).sType = "427"
            .uDimensionType(29).sType = "431"
            .uDimensionType(30).sType = "433"
            .uDimensionType(31).sType = "435"
            .uDimensionType(32).sType = "437"
            ' Type 021 at index 0 offers only the standard version. Make_Code compares against the
            ' first entry of this list, so that entry must stay the standard version name.
            ReDim .uDimensionType(0).uHeight(0)
            .uDimensionType(0).uHeight(0).iHeight = 0
            ReDim .uDimensionType(0).uHeight(0).iLength(0)
            .uDimensionType(0).uHeight(0).iLength(0) = 0
            .uDimensionType(0).uHeight(0).sVersion = {"Стандартное"}
            ' The remaining types offer both versions. Height and length of 0 are placeholders,
            ' because the size comes from the type.
            For i% = 1 To 32
                ReDim .uDimensionType(i).uHeight(0)
                .uDimensionType(i).uHeight(0).iHeight = 0
                ReDim .uDimensionType(i).uHeight(0).iLength(0)
                .uDimensionType(i).uHeight(0).iLength(0) = 0
                .uDimensionType(i).uHeight(0).sVersion = {"Стандартное", "Модулирующее"}
            Next
        End With

        With LotusInfo
            .sGroup = "Радиаторы RENDARIO"
            .sDiscount = "Радиаторы RENDARIO"
        End With
    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode$ = Info.sPrefix & uIn.sType

        ' Any other version string, including an empty or unknown one, gives M. For example, the
        ' modulating version of type 121 gives UNIM0.121.
        If uIn.sVersion = Info.uDimensionType(0).uHeight(0).sVersion(0).ToString Then
            sCode = sCode.Replace("*", "T")
        Else : sCode = sCode.Replace("*", "M")
        End If

        Return sCode

    End Function

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        '**************************************************************************
        ' Расчет не зависит от длины. Размер задается только типом.
        '**************************************************************************

        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc &= "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc &= "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc &= "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc &= "Исполнение: " & uIn.sVersion & vbCrLf
        uOut.sName = Info.sFullName

        ' Стандартный расчет 
        uOut.sDesc &= CALC_METHOD

        ' Получим код, который используется для поиска в Справочных таблицах (без изменений)
        uOut.sBaseCode = uOut.sCode

        ' An empty name means the code was not found. The method then returns False, with sCode,
        ' sDesc, sName and sBaseCode already written.
        Dim uDB As DBFields = FindAccessDBCode(uOut.sBaseCode)
        If uDB.sName = vbNullString Then Return False

        uOut.sBaseName = uDB.sName ' Резервируем наименование и...
        uOut.dBasePrice = uDB.dPrice
        uOut.dPrice = uDB.dFullPrice ' Цены в справочной базе без скидок, т.ч. это как базовая, так и справочная цена
        uOut.dBasePower = uDB.dPower
        uOut.dNValue = uDB.dNValue : uOut.dWeight = uDB.dWeight

        ' *************** Теперь общие расчеты для всего *******************
        Dim i% = 2
        ' No surcharges apply to this product, so the rounding step is always numbered 2 in the
        ' description.
        uOut.sDesc &= CALC_SOURCE_PRICE & Format$(uDB.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        ' Округление до 1-го знака после запятой
        uOut.dPrice = System.Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The rounding above keeps one decimal and sends midpoints away from zero, so 10.25
        ' becomes 10.3 rather than 10.2.
        uOut.sDesc &= i.ToString & ") Округление до десятых." & vbCrLf

        uOut.sDesc &= CALC_LINE
        uOut.sDesc &= CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Group and discount are copied from LotusInfo, which Initialize filled.
        uOut.sGroup = LotusInfo.sGroup : uOut.sDiscount = LotusInfo.sDiscount

        Return True

    End Function

End Class
