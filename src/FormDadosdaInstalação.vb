Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json.Linq

Imports System.Net.Http
''' <summary>
''' Installation form that registers or reactivates a client row in the remote tabclientes table,
''' after checking the form's required fields and the software key; it closes with DialogResult OK
''' only when the database step succeeds.
''' </summary>
Public Class FormDadosdaInstalação
    ''' <summary>
    ''' Caption used for the message boxes in this form.
    ''' </summary>
    Dim NomeMensagem As String = "AlvaTo - Sistema já Instalado."
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first empty field, putting focus on a control so
    ''' the user can fix it. Then the key is settled and the CNPJ and key pair is looked up: no row
    ''' inserts a new client, one row updates it unless it is already installed, and more rows
    ''' abort.
    ''' </summary>
    Private Sub btnFinalizarInstalacao_Click(sender As Object, e As EventArgs) Handles btnFinalizarInstalacao.Click
        If nometxt.Text.Replace(" ", "").Length = 0 Then
            MsgBox("Desculpe, mais para continuar é obrigatório o cadastro das informações acima.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            cnpjtxt.Focus()
            Exit Sub
        End If
        If diavenctxt.Text.Length = 0 Then
            MsgBox("Desculpe, mais para continuar é obrigatório colocar a data de vencimento.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            diavenctxt.Focus()
            Exit Sub
        End If
        If logintxt.Text.Length = 0 Then
            MsgBox("Desculpe, mais para efetuar a instalação do sistema, é obrigatório o cadastro do primeiro Login.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            logintxt.Focus()
            Exit Sub
        End If

        If senhatxt.Text.Length = 0 Then
            MsgBox("Desculpe, mais para efetuar a instalação do sistema, é obrigatório o cadastro da primeira Senha.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            senhatxt.Focus()
            Exit Sub
        End If
        If emailtxt.Text.Length = 0 Then
            MsgBox("Desculpe, mais para continuar é obrigatório colocar um E-Mail para contato.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            emailtxt.Focus()
            Exit Sub
        End If
        If telefone2txt.Text.Length = 0 Then
            MsgBox("Desculpe, mais para continuar é obrigatório preencher o 'Telefone 2' para contato.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            telefone2txt.Focus()
            Exit Sub
        End If
        If whatsapptxt.Text.Length = 0 Then
            MsgBox("Desculpe, mais para continuar é obrigatório preencher o 'WhatsApp' para contato.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            whatsapptxt.Focus()
            Exit Sub
        End If

        ' The mask is removed so the key's length can be counted without its literal separator.
        ' Underscores and dashes are also stripped, so a blank mask counts as 0.
        chavetxt.Mask = ""
        Dim chave As String
        ' A count of 0 means no key was typed, so a random one is generated. 8 means a full key
        ' was typed. Any other count is rejected and the mask is put back before leaving.
        Select Case chavetxt.Text.Replace("_", "").Replace("-", "").Length
            Case 0
                chave = GeradorChave()

            Case 8
                chavetxt.Mask = "AAAA-AAAA"
                chave = chavetxt.Text
                chave = chave.Insert(4, "-")
            Case Else
                chavetxt.Mask = "AAAA-AAAA"
                MsgBox("Desculpe, mais a 'Chave do Software' está incorreta.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
                Exit Sub
        End Select

        ' The chosen key is written back into the control so the user sees the key that was
        ' registered.
        chavetxt.Text = chave
        chavetxt.Mask = "AAAA-AAAA"
        Dim str As String
        str = "Server=db.example; Port=3306; Database=DATABASE_NAME; User id=DATABASE_USER; Pwd=DATABASE_PASSWORD;"
        Dim sql As String
        sql = "SELECT * FROM tabclientes WHERE cnpj=@cnpj AND chave=@chave;"
        Try
            Using MysqlConn As New MySqlConnection(str)
                MysqlConn.Open()
                Dim dt As New DataTable
                ' The select is parameterised, so the CNPJ and key text reach the query only as
                ' values.
                Using SQLComando As New MySqlDataAdapter(sql, MysqlConn)
                    SQLComando.SelectCommand.Parameters.AddWithValue("@cnpj", cnpjtxt.Text)
                    SQLComando.SelectCommand.Parameters.AddWithValue("@chave", chave)
                    SQLComando.Fill(dt)
                End Using

                ' SQL fragment shared by the INSERT and UPDATE below. It sets ultimopag to the
                ' current time, clears travarsistema and sistemainstalado, and sets fimteste 30
                ' days ahead. usofiscal is joined in as the text True or False, which MySQL reads
                ' as the literals 1 and 0.
                Dim camposCliente = "nome=@nome,  
                                        nomesistema='AlvaTo - Gestão Comercial', 
                                        mensal=@mensal, ultimopag=NOW(), travarsistema=0, 
                                        sistemainstalado='0', fimteste=DATE_ADD(NOW(), INTERVAL 30 DAY), telefone=@telefone, whatsapp=@whatsapp, 
                                        cep=@cep, uf=@uf, cidade=@cidade, bairro=@bairro, 
                                        logradouro=@logradouro, n=@n, complemento=@complemento, 
                                        usofiscal=" & chbusofiscal.Checked.ToString & ", backupnuvem=@backupnuvem, 
                                        acessoremoto=@acessoremoto, telefone2=@telefone2, email=@email"

                ' The row count from the CNPJ and key lookup chooses between registering a new
                ' client, reactivating an existing one, or rejecting ambiguous data.
                Select Case dt.Rows.Count
                    Case 0
                        ' The new row copies versao from any existing row of the same system
                        ' through a subquery. LIMIT 1 keeps that subquery to a single value.
                        sql = "INSERT INTO tabclientes SET razaosocial=@razaosocial, cnpj=@cnpj, chave=@chave, diavencimento=@diavencimento, 
                                versao=(SELECT tab2.versao FROM tabclientes AS tab2 WHERE tab2.nomesistema='AlvaTo - Gestão Comercial' LIMIT 1), " & camposCliente & ", status=1;"
                        Dim MysqlComand As New MySqlCommand(sql, MysqlConn)
                        MysqlComand.Parameters.AddWithValue("@razaosocial", nometxt.Text)
                        MysqlComand.Parameters.AddWithValue("@cnpj", cnpjtxt.Text)
                        MysqlComand.Parameters.AddWithValue("@chave", chave)
                        MysqlComand.Parameters.AddWithValue("@diavencimento", diavenctxt.Text)
                        ' Adds the parameters that camposCliente needs. This must run before
                        ' ExecuteNonQuery, or the placeholders in the fragment would have no
                        ' values.
                        AdicionarParametros(MysqlComand)
                        MysqlComand.ExecuteNonQuery()


                        ' The row is read back by the same CNPJ and key to learn its generated
                        ' id_cliente. codigotxt is filled only when exactly one row matches.
                        sql = "SELECT * FROM tabclientes WHERE cnpj=@cnpj AND chave=@chave;"
                        Dim dtv As New DataTable

                        Using SQLComando As New MySqlDataAdapter(sql, MysqlConn)
                            SQLComando.SelectCommand.Parameters.AddWithValue("@cnpj", cnpjtxt.Text)
                            SQLComando.SelectCommand.Parameters.AddWithValue("@chave", chave)
                            SQLComando.Fill(dtv)
                        End Using

                        Select Case dtv.Rows.Count
                            Case 1
                                codigotxt.Text = dtv.Rows(0).Item("id_cliente").ToString
                        End Select
                    Case 1
                        ' A row already marked as installed stops the process. Setting
                        ' DialogResult to Cancel closes a form shown modally, and nothing is
                        ' updated.
                        If dt.Rows(0).Item("sistemainstalado").ToString = "True" Then
                            MsgBox("Desculpe, mais já existe um servidor ativo com está chave e este CNPJ." & vbNewLine & vbNewLine & "Entre em contato com o Suporte!!" & vbNewLine & vbNewLine & "Telefone/WhatsApp: (11)90000-0000", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "AlvaTo - Sistema já Instalado.")
                            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                            Exit Sub
                        End If

                        ' The id is kept in codigotxt so it can be shown and also passed as the
                        ' WHERE value of the UPDATE.
                        codigotxt.Text = dt.Rows(0).Item("id_cliente").ToString


                        sql = "UPDATE tabclientes SET " & camposCliente & ", status=1 WHERE id_cliente=@id_cliente;"

                        Dim MysqlComand As New MySqlCommand(sql, MysqlConn)
                        AdicionarParametros(MysqlComand)
                        MysqlComand.Parameters.AddWithValue("@id_cliente", codigotxt.Text)
                        MysqlComand.ExecuteNonQuery()

                    Case Else
                        MsgBox("Desculpe, mais os dados estão incorretos.")
                        Exit Sub
                End Select
            End Using
            ' Reached only when the insert or update path finishes without throwing. Every early
            ' Exit Sub leaves DialogResult unset, so the form stays open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Any connection or SQL failure is shown to the user, and the form stays open so the
            ' user can retry.
            MessageBox.Show("Erro: " & ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fills every placeholder in camposCliente from the form's controls. Both the INSERT and
    ''' UPDATE paths call it, so any parameter added to the fragment must be added here too.
    ''' </summary>
    Private Sub AdicionarParametros(comando As MySqlCommand)
        comando.Parameters.AddWithValue("@nome", nomefantasiatxt.Text)
        ' The currency label keeps only digits and commas, then the comma becomes a dot. For
        ' example "R$ 1.250,00" becomes "1250,00" and then "1250.00". This relies on a culture
        ' that uses a comma as the decimal mark.
        comando.Parameters.AddWithValue("@mensal", Regex.Replace(valormensallbl.Text, "[^\d,]", "").Replace(",", "."))
        comando.Parameters.AddWithValue("@telefone", telefonetxt.Text)
        comando.Parameters.AddWithValue("@whatsapp", whatsapptxt.Text)
        comando.Parameters.AddWithValue("@cep", ceptxt.Text)
        comando.Parameters.AddWithValue("@uf", cmbestado.Text)
        comando.Parameters.AddWithValue("@cidade", cidadetxt.Text)
        comando.Parameters.AddWithValue("@bairro", bairrotxt.Text)
        comando.Parameters.AddWithValue("@logradouro", logradourotxt.Text)
        comando.Parameters.AddWithValue("@n", ntxt.Text)
        comando.Parameters.AddWithValue("@complemento", complementotxt.Text)
        ' The checkbox states are sent as the strings True or False.
        comando.Parameters.AddWithValue("@backupnuvem", chbbackupnuvem.Checked.ToString)
        comando.Parameters.AddWithValue("@acessoremoto", chbacessoremoto.Checked.ToString)
        comando.Parameters.AddWithValue("@telefone2", telefone2txt.Text)
        comando.Parameters.AddWithValue("@email", emailtxt.Text)
    End Sub

    ''' <summary>
    ''' Builds an 8 character key from the 36 letters and digits in Chars. A dash is inserted after
    ''' the fourth character, giving a result such as ABCD-EFGH.
    ''' </summary>
    Private Function GeradorChave() As String
        Dim Chars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim str As String = ""
        Using R As RandomNumberGenerator = RandomNumberGenerator.Create()
            Dim bytes(0) As Byte
            For i As Integer = 1 To 8
                Do
                    R.GetBytes(bytes)
                Loop While bytes(0) >= 252
                Dim r1 As Integer = bytes(0) Mod Chars.Length
                str += Chars(r1)
            Next
        End Using

        Return str.Insert(4, "-")
    End Function

    ''' <summary>
    ''' Removes every non-digit, requires exactly 14 digits, and compares the last two digits with
    ''' the two check digits computed from the ones before them.
    ''' </summary>
    Private Function IsValidCNPJ(cnpj As String) As Boolean
        Dim pesos1 As Integer() = {5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2}
        Dim pesos2 As Integer() = {6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2}

        Dim cnpjNumeros As String = Regex.Replace(cnpj, "[^\d]", "")
        If cnpjNumeros.Length <> 14 Then Return False

        ' The first check digit uses the first 12 digits. The second uses 13 weights, so it
        ' includes the first check digit at position 12.
        Dim digito1 As Integer = CalculateDigit(cnpjNumeros, pesos1)
        Dim digito2 As Integer = CalculateDigit(cnpjNumeros, pesos2)

        Return CInt(cnpjNumeros(12).ToString()) = digito1 AndAlso CInt(cnpjNumeros(13).ToString()) = digito2
    End Function

    ''' <summary>
    ''' Multiplies each digit by its weight, sums the products, and takes the sum modulo 11. Only as
    ''' many digits as there are weights are read.
    ''' </summary>
    Private Function CalculateDigit(cnpj As String, multiplicadores As Integer()) As Integer
        Dim soma As Integer = 0
        For i As Integer = 0 To multiplicadores.Length - 1
            soma += CInt(cnpj(i).ToString()) * multiplicadores(i)
        Next
        Dim resto As Integer = soma Mod 11
        Dim digito As Integer = 11 - resto
        ' Remainders 0 and 1 would give 11 or 10, which are not single digits, so they map to 0.
        ' For example, a sum of 100 leaves remainder 1 and gives digit 0, while 103 leaves 4 and
        ' gives 7.
        If digito >= 10 Then digito = 0
        Return digito
    End Function

    ''' <summary>
    ''' While the test option is checked, the key field and its label are disabled. Unchecking
    ''' enables them again.
    ''' </summary>
    Private Sub chbteste_CheckedChanged(sender As Object, e As EventArgs) Handles chbteste.CheckedChanged
        If chbteste.Checked = False Then
            lblchave.Enabled = True
            chavetxt.Enabled = True
        Else
            lblchave.Enabled = False
            chavetxt.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when the CNPJ field loses focus after validating. A valid number starts the online
    ''' lookup. An invalid one shows a warning and clears the field.
    ''' </summary>
    Private Sub cnpjtxt_Validated(sender As Object, e As EventArgs) Handles cnpjtxt.Validated

        If IsValidCNPJ(cnpjtxt.Text) Then
            ConsultarCNPJ()
        Else
            MsgBox("Desculpe, mais o CNPJ digitado está inválido.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            cnpjtxt.Clear()
        End If
    End Sub

    ''' <summary>
    ''' NullChar removes the masking character, so the password shows as plain text. Unchecking
    ''' masks it again with an asterisk.
    ''' </summary>
    Private Sub chbMostrarSenha_CheckedChanged(sender As Object, e As EventArgs) Handles chbMostrarSenha.CheckedChanged
        If chbMostrarSenha.Checked = True Then
            senhatxt.PasswordChar = ControlChars.NullChar
        Else
            senhatxt.PasswordChar = "*"c
        End If
    End Sub

    ''' <summary>
    ''' The monthly fee starts at 200 and adds 50 for each checked option. For example, all three
    ''' options give 350, formatted in the current culture's currency.
    ''' </summary>
    Private Sub CalculaMensalidade(sender As Object, e As EventArgs) Handles chbacessoremoto.CheckedChanged, chbbackupnuvem.CheckedChanged, chbusofiscal.CheckedChanged
        Dim mensal As Decimal = 200
        If chbacessoremoto.Checked = True Then
            mensal += 50
        End If
        If chbbackupnuvem.Checked = True Then
            mensal += 50
        End If
        If chbusofiscal.Checked = True Then
            mensal += 50
        End If

        valormensallbl.Text = FormatCurrency(mensal)
    End Sub

    ''' <summary>
    ''' Async Sub, so the Validated handler does not wait for it. The fields are filled in later,
    ''' when the HTTP reply arrives.
    ''' </summary>
    Private Async Sub ConsultarCNPJ()

        ' Strips the CNPJ punctuation so that only digits go into the lookup request.
        Dim cnpj As String = cnpjtxt.Text.Replace("/", "").Replace(",", "").Replace(".", "").Replace("-", "")

        ' Fazer a solicitação à API e verificar o CNPJ
        If Not String.IsNullOrEmpty(cnpj) Then

            Dim companyInfo As JObject = Await GetCompanyInfoFromAPI(cnpj)
            If companyInfo IsNot Nothing Then
                ' Processar e exibir as informações recebidas no seu aplicativo
                nometxt.Text = CStr(companyInfo("nome"))
                nomefantasiatxt.Text = CStr(companyInfo("fantasia"))
                ceptxt.Text = CStr(companyInfo("cep"))
                cmbestado.Text = CStr(companyInfo("uf"))
                cidadetxt.Text = CStr(companyInfo("municipio"))
                bairrotxt.Text = CStr(companyInfo("bairro"))
                logradourotxt.Text = CStr(companyInfo("logradouro"))
                ntxt.Text = CStr(companyInfo("numero"))
                complementotxt.Text = CStr(companyInfo("complemento"))
                telefonetxt.Text = CStr(companyInfo("telefone"))

                ' After a successful lookup the CNPJ field is locked, so the filled company data
                ' stays tied to that number.
                cnpjtxt.Enabled = False
                diavenctxt.Focus()
            Else

                ' When the lookup fails, the address and company fields are enabled so the user
                ' can type them by hand.
                nometxt.Enabled = True
                nomefantasiatxt.Enabled = True
                ceptxt.Enabled = True
                cmbestado.Enabled = True
                cidadetxt.Enabled = True
                bairrotxt.Enabled = True
                logradourotxt.Enabled = True
                ntxt.Enabled = True
                complementotxt.Enabled = True
                telefonetxt.Enabled = True

                MsgBox("Não foi possível obter AS informações do CNPJ.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeMensagem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queries a public CNPJ lookup service and parses the reply as JSON. Any failure returns
    ''' Nothing, which the caller treats as no data: a network error, a non-success status raised by
    ''' EnsureSuccessStatusCode, or a body that is not valid JSON.
    ''' </summary>
    Private Async Function GetCompanyInfoFromAPI(cnpj As String) As Task(Of JObject)
        Dim apiUrl As String = $"https://www.receitaws.com.br/v1/cnpj/{cnpj}"

        Using httpClient As New HttpClient()
            Try
                Dim response As HttpResponseMessage = Await httpClient.GetAsync(apiUrl)
                response.EnsureSuccessStatusCode() ' Lança uma exceção se a resposta não for bem-sucedida

                Dim responseJson As String = Await response.Content.ReadAsStringAsync()
                Dim companyInfo As JObject = JObject.Parse(responseJson)
                Return companyInfo
            Catch ex As Exception
                Return Nothing
            End Try
        End Using
    End Function
End Class
