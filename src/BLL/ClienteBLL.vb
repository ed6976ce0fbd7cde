Namespace BLL
    ''' <summary>
    ''' Customers. acao 1 inserts, 2 updates, 3 deactivates.
    ''' </summary>
    Public Class ClienteBLL
        ''' <summary>
        ''' Holds the code returned by this instance's last insert. It is 0 until Salvar runs with
        ''' acao 1, and each instance keeps its own copy.
        ''' </summary>
        Private _ultimoCodigo As Integer

        Public Sub Salvar(c As Cliente)
            Select Case c.acao
                Case 1
                    ' RETURNING cod makes the insert yield the new code, which Escalar hands back
                    ' as the first column of the first row, so no second query is needed.
                    _ultimoCodigo = Conexao.Escalar("INSERT INTO cliente (tipo, documento, nome, apelido, nascimento, status) VALUES (@p0, @p1, @p2, @p3, @p4, @p5) RETURNING cod",
                                                    c.tipo, c.documento, c.nome, c.apelido, c.nascimento, c.status)
                Case 2
                    Conexao.Executar("UPDATE cliente SET tipo = @p0, documento = @p1, nome = @p2, apelido = @p3, nascimento = @p4, status = @p5 WHERE cod = @p6",
                                     c.tipo, c.documento, c.nome, c.apelido, c.nascimento, c.status, c.cod)
                Case 3
                    ' Deactivation keeps the row, so Selecionar can still read the customer and
                    ' Consultar can list it with status 0.
                    Conexao.Executar("UPDATE cliente SET status = 0 WHERE cod = @p0", c.cod)
            End Select
        End Sub

        ''' <summary>
        ''' The code of the customer this object inserted last, whoever else inserts meanwhile.
        ''' </summary>
        Public Function GetUltimoCodigo(loja As Integer) As Integer
            ' Reads the field only; no database call is made.
            Return _ultimoCodigo
        End Function

        ''' <summary>
        ''' Deletes the customer with its addresses and contacts.
        ''' </summary>
        Public Sub ExcluiCliente(cod As Integer)
            ' The three statements run in one command and remove the contacts and addresses before
            ' the customer row, so none is left pointing at a missing customer code.
            Conexao.Executar("DELETE FROM contato WHERE codcliente = @p0; DELETE FROM endereco WHERE codcliente = @p0; DELETE FROM cliente WHERE cod = @p0", cod)
        End Sub

        ''' <summary>
        ''' Customers whose name, nickname and document hold the typed text, with the given status,
        ''' each with its address CEP.
        ''' </summary>
        Public Function Consultar(filtro As Cliente) As List(Of Cliente)
            Dim lista As New List(Of Cliente)
            ' The subquery takes the CEP of the customer's address with the highest cod, or 0 when
            ' there is none. Blank filters arrive as empty text, which makes the pattern '%%' and
            ' matches any non-null value. The document is matched case-sensitively with LIKE,
            ' while the names use ILIKE.
            Dim tabela = Conexao.Consultar("SELECT c.*, COALESCE((SELECT e.cep FROM endereco e WHERE e.codcliente = c.cod ORDER BY e.cod DESC LIMIT 1), 0) AS cep " &
                                           "FROM cliente c WHERE c.nome ILIKE '%' || @p0 || '%' AND c.apelido ILIKE '%' || @p1 || '%' " &
                                           "AND c.documento LIKE '%' || @p2 || '%' AND c.status = @p3 ORDER BY c.nome",
                                           filtro.nome, filtro.apelido, filtro.documento, filtro.status)
            For Each r As DataRow In tabela.Rows
                Dim c = Ler(r)
                ' Ler does not read cep, so it is copied here into the new empty address, where
                ' the Cliente.cep property reads it.
                c.endereco.cep = r("cep")
                lista.Add(c)
            Next
            Return lista
        End Function

        ''' <summary>
        ''' The customer with its address and contact.
        ''' </summary>
        Public Function Selecionar(cod As Integer) As Cliente
            ' An unknown cod returns this empty Cliente, with cod 0.
            Dim c As New Cliente
            Dim tabela = Conexao.Consultar("SELECT * FROM cliente WHERE cod = @p0", cod)
            If tabela.Rows.Count > 0 Then
                c = Ler(tabela.Rows(0))
                c.endereco = EnderecoBLL.DoDono("codcliente", cod)
                c.contato = ContatoBLL.DoDono("codcliente", cod)
            End If
            Return c
        End Function

        ''' <summary>
        ''' Maps only the cliente columns and is shared by Consultar and Selecionar. endereco and
        ''' contato stay as the empty objects that Cliente creates.
        ''' </summary>
        Private Function Ler(r As DataRow) As Cliente
            Dim c As New Cliente
            c.cod = r("cod")
            c.tipo = r("tipo")
            c.documento = r("documento")
            c.nome = r("nome")
            c.apelido = r("apelido")
            c.nascimento = r("nascimento")
            c.status = r("status")
            Return c
        End Function
    End Class
End Namespace
