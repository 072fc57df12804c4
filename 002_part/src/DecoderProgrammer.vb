Public NotInheritable Class DecoderProgrammer

    Private DispositivoG As DeviceModule.ReadAdapter = New DeviceModule.ReadAdapter

    'criar lista de canais válidos

    Private LISTAS As ArrayList = New ArrayList
    ''' <summary>
    ''' Indexed by line number, not combo position, with bounds 0 to 1024, so every line number read
    ''' from the table must fall in that range.
    ''' </summary>
    Private BloqueioOFF() As Boolean = New Boolean(1024) {}
    Private DescricaoT() As String = New String(1024) {}
    Private _currentLine As Integer
    Private Dados_T(1024) As Byte

    Private Sub DecoderProgrammer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'CARREGAR LISTA SM
        CarregarListas()
    End Sub

    ''' <summary>
    ''' This handler runs for both check states, so Read stays off for a blocked current line even
    ''' when the radio is cleared.
    ''' </summary>
    Private Sub EnableRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableRadio.CheckedChanged
        Dim Marcador As Boolean = EnableRadio.Checked
        EntryCombo.Enabled = Marcador
        IndexNumeric.Enabled = Marcador
        ByteNumeric.Enabled = Marcador

        ReadButton.Enabled = Not (BloqueioOFF(_currentLine))
    End Sub

    Private Sub PresetRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresetRadio.CheckedChanged
        Dim Marcador As Boolean = PresetRadio.Checked
        Dim ListaPababras As Integer = EntryCombo.SelectedIndex
        SlotNumeric.Enabled = Marcador
        OverflowLabel.Visible = Marcador
        If Marcador = True Then
            ReadButton.Enabled = True
            DescriptionBox.Text = "Horário definido configurado"
            ConfigurarHorario()
        ElseIf (ListaPababras < EntryCombo.Items.Count - 1) Then
            IndexNumeric.Value = LISTAS.Item(ListaPababras)
            DescriptionBox.Text = DescricaoT(LISTAS.Item(ListaPababras))
        Else
            DescriptionBox.Text = "----"
        End If

    End Sub

    ''' <summary>
    ''' Column 0 is the line number used as the index in all three lookups, column 2 becomes the
    ''' block flag, and column 3 becomes the description with every slash turned into a dash
    ''' (Replace starting at position 1).
    ''' </summary>
    Private Sub CarregarListas()
        'Carregar lista em conju
        Dim LinhasTdtc As String(,) = AppState._database.QueryTable("ID_SMD=1", New String() {"BIT_OFF_LINE", "ID_SM", "DESCRICAO", "N_LINES"})
        ' Получаем верхнюю границу первого индекса
        Dim Ub1 As Integer = UBound(LinhasTdtc, 1)
        ' Очищаем список комбоксов
        EntryCombo.Items.Clear()
        ' Определяем размерность списка
        Dim Lista_C As Integer = 0
        Dim ListaUb As Integer = Ub1
        Do Until Lista_C > ListaUb
            ' Добавляем строку в список
            EntryCombo.Items.Add("ID:" & LinhasTdtc(Lista_C, 0) & "-" & LinhasTdtc(Lista_C, 1))
            ' Добавляем строки подстановки
            LISTAS.Add(CInt(LinhasTdtc(Lista_C, 0)))
            ' Маркер на то что линии будут заблокированы
            BloqueioOFF(CInt(LinhasTdtc(Lista_C, 0))) = LinhasTdtc(Lista_C, 2)
            ' Добавляем описание в массив данных
            DescricaoT(CInt(LinhasTdtc(Lista_C, 0))) = Replace(LinhasTdtc(Lista_C, 3), "/", "-", 1)
            Lista_C = Lista_C + 1
        Loop
        ' Appended after the rows, so its index is Count-1; the handlers compare against that to
        ' tell it from a real line.
        EntryCombo.Items.Add("NOVO-CRIAR")
        ' Selecting index 0 raises SelectedIndexChanged, which sets IndexNumeric and, through its
        ' event, _currentLine and the byte box.
        EntryCombo.SelectedIndex = 0
    End Sub

    Private Sub EntryCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntryCombo.SelectedIndexChanged
        Dim Lista_C As Integer = EntryCombo.SelectedIndex
        ' Only indexes below Count-1 are table rows; the create entry leaves IndexNumeric alone,
        ' so a typed unlisted line keeps its number.
        If Lista_C < EntryCombo.Items.Count - 1 Then
            IndexNumeric.Value = LISTAS.Item(Lista_C)
            DescriptionBox.Text = DescricaoT(LISTAS.Item(Lista_C))
        Else
            DescriptionBox.Text = "----"
        End If
    End Sub

    Private Sub IndexNumeric_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexNumeric.ValueChanged
        Dim VS As Integer = System.Convert.ToInt32(IndexNumeric.Value)
        ' Must be set before ByteNumeric changes, because ByteNumeric_ValueChanged writes into
        ' Dados_T(_currentLine); in the other order the new line's byte would land in the previous
        ' line.
        _currentLine = VS
        ByteNumeric.Value = Dados_T(_currentLine)
        If LISTAS.Contains(VS) = True Then
            ' Changing the combo raises its handler, which sets IndexNumeric to the same value; an
            ' unchanged value raises no further ValueChanged, so the loop stops.
            EntryCombo.SelectedIndex = LISTAS.IndexOf(VS)
            ByteNumeric.Enabled = Not (BloqueioOFF(VS))
            ReadButton.Enabled = Not (BloqueioOFF(VS))

        Else
            ' An unlisted line number is treated as new: the combo jumps to the create entry, and
            ' editing and reading are allowed.
            EntryCombo.SelectedIndex = EntryCombo.Items.Count - 1
            ByteNumeric.Enabled = True
            ReadButton.Enabled = True

        End If
    End Sub

    Private Sub SlotNumeric_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlotNumeric.ValueChanged
        ConfigurarHorario()
    End Sub

    Private Sub ConfigurarHorario()
        Dim ValorE As Integer = System.Convert.ToInt32(SlotNumeric.Value)
        ' Base-100 split: 1234 gives Dados_T(2)=12 and Dados_T(1)=34.
        Dados_T(2) = CByte(ValorE \ 100)
        Dados_T(1) = CByte(ValorE Mod 100)

        ' Above 9999 the high part reaches 100 or more, e.g. 12345 gives 123 and 45; LerSet and
        ' GravarSet turn such a pair back into 0.
        If ValorE > 9999 Then
            OverflowLabel.Text = "valor excedido"
            OverflowLabel.Visible = True
            SlotNumeric.BackColor = System.Drawing.Color.Yellow
        Else
            OverflowLabel.Visible = False
            OverflowLabel.Text = String.Empty
            SlotNumeric.BackColor = System.Drawing.SystemColors.Window
        End If

        ' When the line box shows 1 or 2, the byte box is refreshed to show the digit just split.
        Select Case IndexNumeric.Value
            Case 1
                ByteNumeric.Value = Dados_T(1)
            Case 2
                ByteNumeric.Value = Dados_T(2)
        End Select
    End Sub

    Private Sub ReadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadButton.Click
        ' Repaints before the device calls, which run on the UI thread, so the form is drawn
        ' current while they run.
        Me.Refresh()
        If EnableRadio.Checked = True Then
            LerLinh()
        Else
            LerSet()
        End If

    End Sub

    Private Sub WriteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteButton.Click
        Me.Refresh()
        If EnableRadio.Checked = True Then
            GravarLinh()
        Else
            GravarSet()
        End If
    End Sub

    Private Sub ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        ResetForm()
        StatusTextBox.Text = "...Aguardando"
    End Sub

    'Parâmetros 
#Region "Parâmetros"

    'Ler Linha
    Private Sub LerLinh()
        StatusTextBox.Text = "Lendo a linha: " & _currentLine & "..."
        Me.Refresh()
        ' The buffer slot is passed to ReadValue, and the screen then shows Dados_T, so the
        ' displayed byte is whatever the slot holds after the call.
        If DispositivoG.ReadValue(_currentLine, Dados_T(_currentLine), 0, False, 0) = True Then
            'Mostrar na tela
            IndexNumeric.Value = _currentLine
            ByteNumeric.Value = CInt(Dados_T(_currentLine))
            StatusTextBox.Text = "Dados da linha " & _currentLine & " lidos com sucesso"
        Else
            StatusTextBox.Text = "Falha na leitura"
        End If
    End Sub

    'Gravar Linha
    Private Sub GravarLinh()
        StatusTextBox.Text = "Gravando a linha: " & _currentLine & "..."
        Me.Refresh()
        ' Sends the buffer byte for the current line, which ByteNumeric_ValueChanged keeps equal
        ' to the byte box.
        If DispositivoG.WriteValue(_currentLine, Dados_T(_currentLine), 0, False, 0) Then
            'Mostrar na tela
            IndexNumeric.Value = _currentLine
            ByteNumeric.Value = Dados_T(_currentLine)
            StatusTextBox.Text = "Dados da linha " & _currentLine & " configurados com sucesso"
        Else
            StatusTextBox.Text = "Falha - Técnico em configuração"
        End If
    End Sub

    'Ler pontero 
    Private Sub LerSet()
        StatusTextBox.Text = "Lendo parâmetros..."
        Me.Refresh()
        If DispositivoG.ReadValue(1, Dados_T(1), 0, False, 0) = True Then
            If DispositivoG.ReadValue(2, Dados_T(2), 0, False, 0) Then
                StatusTextBox.Text = "Parâmetros carregados com sucesso"
            Else
                StatusTextBox.Text = "Falha na leitura"
            End If
        Else
            StatusTextBox.Text = "Falha na leitura"
        End If
        ' As in GravarSet, only two valid base-100 digits are joined into a preset; otherwise 0.
        If Dados_T(1) < 100 AndAlso Dados_T(2) < 100 Then
            ' If this changes SlotNumeric, ConfigurarHorario re-splits it into Dados_T(1) and (2);
            ' in the 0 branch both bytes become 0.
            SlotNumeric.Value = (Dados_T(2) * 100) + Dados_T(1)
        Else
            SlotNumeric.Value = 0
        End If

    End Sub

    'Gravar Set
    Private Sub GravarSet()
        StatusTextBox.Text = "Gravando parâmetros..."
        Me.Refresh()
        If DispositivoG.WriteValue(1, Dados_T(1), 0, False, 0) = True Then
            If DispositivoG.WriteValue(2, Dados_T(2), 0, False, 0) Then
                If Dados_T(1) < 100 AndAlso Dados_T(2) < 100 Then
                    ' The display is rebuilt from the bytes just sent, so an out-of-range pair
                    ' shows as 0.
                    SlotNumeric.Value = (Dados_T(2) * 100) + Dados_T(1)
                Else
                    SlotNumeric.Value = 0
                End If
                'Mostrar na tela
                StatusTextBox.Text = "Parâmetros configurados com sucesso"
            Else
                StatusTextBox.Text = "Falha - Técnico em configuração"
            End If
        Else
            StatusTextBox.Text = "Falha - Técnico em configuração"
        End If
    End Sub


    Private Sub ResetForm()
        EnableRadio.Checked = True
        ' When the index changes, this chains through IndexNumeric to set _currentLine before the
        ' byte box is zeroed below.
        EntryCombo.SelectedIndex = 0
        ByteNumeric.Value = 0
        SlotNumeric.Value = 0
        OverflowLabel.Visible = False
        OverflowLabel.Text = String.Empty
        SlotNumeric.BackColor = System.Drawing.SystemColors.Window
    End Sub


    Private Sub ByteNumeric_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ByteNumeric.ValueChanged
        ' Every change of the byte box, including changes made by code, lands here, so Dados_T
        ' tracks the box for _currentLine.
        Dados_T(_currentLine) = System.Convert.ToByte(ByteNumeric.Value)
    End Sub

#End Region

End Class
