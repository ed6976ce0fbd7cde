''' <summary>
''' Drives the started site as a browser does: keeps the session cookie and posts each form back with
''' its fields, __VIEWSTATE and __EVENTVALIDATION. SITE sets the address (http://127.0.0.1:8080).
''' </summary>
Public Class Navegador
    Public Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("SITE"), "http://127.0.0.1:8080")
    ''' <summary>
    ''' Each instance has its own cookie container, which carries the session cookie, so each
    ''' Navegador is a separate visitor.
    ''' </summary>
    Private ReadOnly _cookies As New CookieContainer
    ''' <summary>
    ''' Url and Html hold the last response: every lookup reads Html, and relative paths resolve
    ''' against Url.
    ''' </summary>
    Public Property Url As Uri = New Uri(Site)
    Public Property Html As String = ""

    Public Sub Abrir(caminho As String)
        Pedir(New Uri(Url, caminho), Nothing)
    End Sub

    Public Sub Entrar()
        Abrir("/sistema/entrar.aspx")
        Clicar("btnEntrar", "txtUsuario", "admin", "txtSenha", "admin")
    End Sub

    ''' <summary>
    ''' Clicks a button after typing the (id, value) pairs. A PostBackUrl button posts to its page, as
    ''' the page's script does.
    ''' </summary>
    Public Sub Clicar(botao As String, ParamArray valores() As String)
        ' Starts from every field the current page would post, then applies the typed pairs over
        ' it.
        Dim campos = Preencher(valores)
        Dim acao = Regex.Match(Html, "<form[^>]*action=""([^""]*)""").Groups(1).Value
        Dim nomeBotao = Nome(botao)
        Dim tag = Me.Tag(botao)
        ' An image button posts its click point as name.x and name.y instead of a value; any point
        ' counts as a click, so 1,1 is sent.
        If tag.Contains("type=""image""") Then
            campos(nomeBotao & ".x") = "1"
            campos(nomeBotao & ".y") = "1"
        Else
            campos(nomeBotao) = Atributo(tag, "value")
        End If
        ' When the button's script calls WebForm_DoPostback with HTML-escaped quoted arguments,
        ' the first argument becomes __EVENTTARGET and the third replaces the form action as the
        ' address posted to.
        Dim alvo = Regex.Match(tag, "WebForm_DoPostback\(&quot;([^&]*)&quot;,&quot;[^&]*&quot;,&quot;([^&]+)&quot;")
        If alvo.Success Then
            acao = alvo.Groups(2).Value
            campos("__EVENTTARGET") = alvo.Groups(1).Value
        End If
        Enviar(acao, campos)
    End Sub

    ''' <summary>
    ''' What __doPostBack sends for a link, such as a grid's Select or Delete.
    ''' </summary>
    Public Sub Disparar(controle As String, argumento As String, ParamArray valores() As String)
        Dim campos = Preencher(valores)
        ' Nome gives the full name with its naming-container prefix, which the server needs to
        ' find the control.
        campos("__EVENTTARGET") = Nome(controle)
        ' The grid command, such as 'Select$0' for row 0 or 'Delete$1' for row 1.
        campos("__EVENTARGUMENT") = argumento
        Enviar(Regex.Match(Html, "<form[^>]*action=""([^""]*)""").Groups(1).Value, campos)
    End Sub

    ''' <summary>
    ''' The value a form field will post: a text box's text, a list's selected value.
    ''' </summary>
    Public Function Valor(id As String) As String
        ' Reads the same dictionary Clicar starts from, so it is what the next postback would
        ' send.
        Return Campos()(Nome(id))
    End Function

    ''' <summary>
    ''' A label's text.
    ''' </summary>
    Public Function Texto(id As String) As String
        ' Finds the first element whose id is the given id or ends in '_' plus it, and takes the
        ' text up to the next tag; the result is empty when nothing matches.
        Return WebUtility.HtmlDecode(Regex.Match(Html, "id=""(?:[^""]*_)?" & id & """[^>]*>(.*?)<", RegexOptions.Singleline).Groups(1).Value)
    End Function

    ''' <summary>
    ''' The texts of a list's items.
    ''' </summary>
    Public Function Opcoes(id As String) As List(Of String)
        Dim lista As New List(Of String)
        ' The lazy match stops at the first </select>, so only this list's options are read.
        Dim caixa = Regex.Match(Html, "<select\b[^>]*id=""(?:[^""]*_)?" & id & """.*?</select>", RegexOptions.Singleline).Value
        For Each opcao As Match In Regex.Matches(caixa, "<option\b[^>]*>([^<]*)<")
            lista.Add(WebUtility.HtmlDecode(opcao.Groups(1).Value))
        Next
        Return lista
    End Function

    ''' <summary>
    ''' The texts of each data row's cells of a grid.
    ''' </summary>
    Public Function Linhas(grade As String) As List(Of String())
        Dim lista As New List(Of String())
        Dim tabela = Regex.Match(Html, "<table[^>]*id=""(?:[^""]*_)?" & grade & """.*?</table>", RegexOptions.Singleline).Value
        ' Only rows written as a bare <tr> are read; header rows have th cells, so they yield no
        ' td cells and are dropped below.
        For Each linha As Match In Regex.Matches(tabela, "<tr>(.*?)</tr>", RegexOptions.Singleline)
            Dim celulas As New List(Of String)
            For Each celula As Match In Regex.Matches(linha.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline)
                ' Inner tags such as links are stripped, entities decoded and whitespace trimmed,
                ' so a cell reads as its shown text.
                celulas.Add(WebUtility.HtmlDecode(Regex.Replace(celula.Groups(1).Value, "<[^>]*>", "")).Trim())
            Next
            If celulas.Count > 0 Then lista.Add(celulas.ToArray())
        Next
        Return lista
    End Function

    ''' <summary>
    ''' A form field's tag, with the script it runs in the browser.
    ''' </summary>
    Public Function Tag(id As String) As String
        ' The full name is escaped because it can hold '$'.
        Return Regex.Match(Html, "<input\b[^>]*name=""" & Regex.Escape(Nome(id)) & """[^>]*>").Value
    End Function

    Private Function Campos() As Dictionary(Of String, String)
        Dim lista As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>")
            ' Submit and image inputs are left out, so only the button Clicar names gets posted,
            ' as with a real click.
            Dim nomeCampo = Atributo(m.Value, "name"), tipo = Atributo(m.Value, "type")
            If nomeCampo <> "" AndAlso tipo <> "submit" AndAlso tipo <> "image" Then lista(nomeCampo) = Atributo(m.Value, "value")
        Next
        For Each m As Match In Regex.Matches(Html, "<select\b[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim escolhido As String = Nothing
            For Each opcao As Match In Regex.Matches(m.Groups(2).Value, "<option\b[^>]*>")
                ' The first option is taken, then any option marked selected replaces it, with the
                ' last such option winning; a list without options posts empty.
                If escolhido Is Nothing OrElse opcao.Value.Contains("selected") Then escolhido = Atributo(opcao.Value, "value")
            Next
            lista(m.Groups(1).Value) = If(escolhido, "")
        Next
        Return lista
    End Function

    Private Function Preencher(valores() As String) As Dictionary(Of String, String)
        Dim lista = Campos()
        ' Pairs are read two at a time; with an odd count, the last id has no value and is
        ' skipped.
        For i As Integer = 0 To valores.Length - 2 Step 2
            lista(Nome(valores(i))) = valores(i + 1)
        Next
        Return lista
    End Function

    Private Function Nome(id As String) As String
        ' Matches a name attribute or a single-quoted id in script, with an optional prefix ending
        ' in '$'; the result is that prefix plus the id, and a missing control fails the test.
        Dim m = Regex.Match(Html, "(?:name=""|&#39;)([^""&]*\$)?" & id & "(?:""|&#39;)")
        Assert.True(m.Success, "no control " & id & " on " & Url.ToString())
        Return m.Groups(1).Value & id
    End Function

    Private Shared Function Atributo(tag As String, nomeAtributo As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\b" & nomeAtributo & "=""([^""]*)""").Groups(1).Value)
    End Function

    Private Sub Enviar(acao As String, campos As Dictionary(Of String, String))
        Dim corpo As New StringBuilder
        For Each campo In campos
            corpo.Append(WebUtility.UrlEncode(campo.Key)).Append("="c).Append(WebUtility.UrlEncode(campo.Value)).Append("&"c)
        Next
        ' The action comes from an attribute, so it is HTML-decoded before it is resolved against
        ' the current address.
        Pedir(New Uri(Url, WebUtility.HtmlDecode(acao)), corpo.ToString())
    End Sub

    Private Sub Pedir(destino As Uri, corpo As String)
        Dim pedido = CType(WebRequest.Create(destino), HttpWebRequest)
        pedido.CookieContainer = _cookies
        pedido.Timeout = 180000
        If corpo IsNot Nothing Then
            pedido.Method = "POST"
            pedido.ContentType = "application/x-www-form-urlencoded"
            Dim dados = Encoding.UTF8.GetBytes(corpo)
            Using fluxo = pedido.GetRequestStream()
                fluxo.Write(dados, 0, dados.Length)
            End Using
        End If
        Using resposta = CType(pedido.GetResponse(), HttpWebResponse), leitor As New IO.StreamReader(resposta.GetResponseStream(), Encoding.UTF8)
            ' ResponseUri is the address after any redirects, which the tests compare to tell
            ' which page they reached.
            Url = resposta.ResponseUri
            Html = leitor.ReadToEnd()
        End Using
    End Sub
End Class
