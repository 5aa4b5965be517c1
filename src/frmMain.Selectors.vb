' Drives a set of cascading selectors. Choosing a model sets iClassIndex, which picks the
' uRendario entry every other handler reads. A type change rebuilds the height list, and a height
' change rebuilds the length, connection and version lists. Each rebuild keeps the previous value
' if it is still offered and otherwise falls back to the first item. The card button appends
' uIUFields to uLotusArray, and lstCodes mirrors that array position by position so that the
' Delete key can remove the same index from both.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        Dim k As Integer
        ' Val turns an empty or non-numeric text into 0. For example, an old height of 30 with new
        ' heights 20, 30, 40 gives index 1, while an old height of 35 falls back to index 0.
        Dim iOldHeight As Integer = Val(cmbHeight.Text)
        cmbHeight.Items.Clear()
        For i As Integer = 0 To UBound(uRendario(iClassIndex).Info.uDimensionType(cmbType.SelectedIndex).uHeight)
            cmbHeight.Items.Add(uRendario(iClassIndex).Info.uDimensionType(cmbType.SelectedIndex).uHeight(i).iHeight)
        Next
        k = cmbHeight.Items.IndexOf(iOldHeight)
        If k >= 0 Then
            ' Assigning SelectedIndex after the Clear moves it from -1, which raises
            ' cmbHeight_SelectedIndexChanged, so the lower lists are rebuilt in turn.
            cmbHeight.SelectedIndex = k
        Else
            cmbHeight.SelectedIndex = 0
        End If
        ' The NS option is enabled only when the model allows it and the type text is one of the
        ' listed codes. It is unchecked on every type change.
        If uRendario(iClassIndex).Info.bPossibleNS = True Then
            Select Case cmbType.Text
                Case "05", "10", "15", "20", "14", "18", "26", "34", "42" 'For 220 & 380 voltage.
                    cbxNS.Enabled = True
                Case Else
                    cbxNS.Enabled = False
            End Select
        Else
            cbxNS.Enabled = False
        End If
        cbxNS.Checked = False
        ' A single height of "0" means there is nothing to choose, so the box is locked.
        If cmbHeight.Items.Count = 1 AndAlso cmbHeight.Text = "0" Then
            cmbHeight.Enabled = False
        Else
            cmbHeight.Enabled = True
        End If

    End Sub
    Private Sub cmbHeight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHeight.SelectedIndexChanged
        Dim m As Integer, k As Integer
        Dim iOldLength As Integer = Val(cmbLength.Text)
        cmbLength.Items.Clear()
        ' The lengths are indexed by both the current type and the current height.
        For i As Integer = 0 To UBound(uRendario(iClassIndex).Info.uDimensionType(cmbType.SelectedIndex).uHeight(cmbHeight.SelectedIndex).iLength)
            cmbLength.Items.Add(uRendario(iClassIndex).Info.uDimensionType(cmbType.SelectedIndex).uHeight(cmbHeight.SelectedIndex).iLength(i)) 'allows more than 10 options.
        Next

        k = cmbLength.Items.IndexOf(iOldLength)
        If k >= 0 Then
            cmbLength.SelectedIndex = k
        Else
            cmbLength.SelectedIndex = 0
        End If
        Dim id As String = cmbConnection.Text
        cmbConnection.Items.Clear()
        ' When the model has no connection data, the connection list is left empty.
        If IsNothing(uRendario(iClassIndex).Info.sConnection) = False Then
            For i As Integer = 0 To UBound(uRendario(iClassIndex).Info.sConnection)
                ' The heights are matched as text, and Exit For stops at the first matching entry.
                If cmbHeight.Text = CStr(uRendario(iClassIndex).Info.sConnection(i).iHeight) Then
                    For k = 0 To UBound(uRendario(iClassIndex).Info.sConnection(i).sConnection)
                        cmbConnection.Items.Add(uRendario(iClassIndex).Info.sConnection(i).sConnection(k))
                    Next
                    Exit For
                End If
            Next
            m = cmbConnection.Items.IndexOf(id)
            If m >= 0 Then
                cmbConnection.SelectedIndex = m
            Else
                cmbConnection.SelectedIndex = 0
            End If

        End If

        Dim sOldVersion As String = cmbVersion.Text
        ' For models without versions, cmbVersion is not cleared and keeps its old items.
        If uRendario(iClassIndex).Info.bVersion = True Then
            cmbVersion.Items.Clear()
            For i As Integer = 0 To UBound(uRendario(iClassIndex).Info.uDimensionType(cmbType.SelectedIndex).uHeight(cmbHeight.SelectedIndex).sVersion)
                cmbVersion.Items.Add(uRendario(iClassIndex).Info.uDimensionType(cmbType.SelectedIndex).uHeight(cmbHeight.SelectedIndex).sVersion(i))
            Next
            m = cmbVersion.Items.IndexOf(sOldVersion)
            If m >= 0 Then
                cmbVersion.SelectedIndex = m
            Else
                cmbVersion.SelectedIndex = 0
            End If
        End If


        If cmbLength.Items.Count = 1 AndAlso cmbLength.Text = "0" Then
            cmbLength.Enabled = False
        Else
            cmbLength.Enabled = True
        End If
    End Sub

    Private Sub cmdMakeCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMakeCard.Click
        ' An empty code means there is no card to add.
        If uIUFields.sCode = vbNullString Then Exit Sub
        Dim i As Integer
        If IsNothing(uLotusArray) Then
            ReDim uLotusArray(0)
        Else
            ' Codes must be unique in the list. A repeat shows an information box and adds
            ' nothing.
            For i = 0 To UBound(uLotusArray)
                If uIUFields.sCode = uLotusArray(i).sCode Then
                    MsgBox("Такая позиция уже присутствует в списке!", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
            ' The array grows by one, and the new card always goes in the last slot.
            ReDim Preserve uLotusArray(UBound(uLotusArray) + 1)
        End If

        uLotusArray(UBound(uLotusArray)) = uIUFields
        With uLotusArray(UBound(uLotusArray))
            ' The card gets fixed defaults: the maker code equals the code, and the supplier
            ' equals the producer.
            .sManCode = .sCode
            .sOldCode = ""
            .sProducer = "RENDARIO N.V."
            .sSupplier = .sProducer
            .sMesure = "шт"
            .iCountInBox = 1
            .iDiscount = 0
            .iMinQuantity = 0
            .sComments = "Added by " & Application.ProductName & " v. " & Application.ProductVersion
        End With

        lstCodes.Items.Add(uLotusArray(UBound(uLotusArray)).sCode)
        ' The new code is selected, which keeps the selected index of lstCodes in line with the
        ' last array slot.
        If lstCodes.Items.Count > 0 Then lstCodes.SelectedIndex = lstCodes.Items.Count - 1
    End Sub


    Private Sub cmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The path is relative, so it is resolved against the current working directory. If no
        ' file exists, nothing is shown.
        Dim s As String = "Descriptions\" & uRendario(iClassIndex).Info.sName & ".rtf"
        If IO.File.Exists(s) = True Then
            frmDesc.rtbDesc.LoadFile(s)
            frmDesc.ShowDialog()
        End If

    End Sub

    Private Sub lstCodes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstCodes.KeyDown
        If e.KeyValue = Keys.Delete Then
            If lstCodes.Items.Count > 0 Then
                Dim i As Integer, k As Integer
                Dim uTemp(0) As LotusFields
                ' The array is rebuilt without the selected index. For example, with three entries
                ' and index 1 selected, uTemp holds entries 0 and 2.
                For i = 0 To UBound(uLotusArray)
                    If i <> lstCodes.SelectedIndex Then
                        ReDim Preserve uTemp(k)
                        uTemp(k) = uLotusArray(i)
                        k += 1

                    End If
                Next
                ReDim uLotusArray(UBound(uTemp))
                uLotusArray = uTemp
                lstCodes.Items.Remove(lstCodes.SelectedItem)
                If lstCodes.Items.Count > 0 Then
                    lstCodes.SelectedIndex = 0
                Else
                    ' Removing the last entry still leaves one default element in uTemp. Resetting
                    ' the array to Nothing lets cmdMakeCard start again with ReDim(0).
                    uLotusArray = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub cmbModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModel.SelectedIndexChanged
        ' The model list must be in the same order as uRendario, since its position is used directly
        ' as the array index.
        iClassIndex = cmbModel.SelectedIndex
        ' The uRendario entry for the chosen model is passed to Load_Rendario.
        Load_Rendario(uRendario(iClassIndex))
        If uRendario(iClassIndex).Info.bPossibleDifferentLength = True Then
            ' DropDown lets the user type a length that is not in the list, while DropDownList
            ' allows only the listed lengths.
            cmbLength.DropDownStyle = ComboBoxStyle.DropDown
        Else
            cmbLength.DropDownStyle = ComboBoxStyle.DropDownList
        End If
        ' The picture index starts at 1 for the newly chosen model before Show_Pix is called.
        iPixIndex = 1
        Show_Pix()
    End Sub

End Class
