Namespace BLL
    ''' <summary>
    ''' Addresses of customers, suppliers and sellers. acao 1 inserts, 2 updates, 3 deactivates.
    ''' </summary>
    Public Class EnderecoBLL
        ''' <summary>
        ''' An address is tied to its owner through codCliente, codFornecedor or codFuncionario.
        ''' Insert and update write the same twelve columns, and the update adds cod as the
        ''' thirteenth value only for its WHERE.
        ''' </summary>
        Public Sub Salvar(e As Endereco)
            Select Case e.acao
                Case 1
                    Conexao.Executar("INSERT INTO endereco (loja, cep, logradouro, numero, complemento, bairro, cidade, uf, codcliente, codfornecedor, codfuncionario, status) " &
                                     "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)",
                                     e.loja, e.cep, e.logradouro, e.numero, e.complemento, e.bairro, e.cidade, e.uf, e.codCliente, e.codFornecedor, e.codFuncionario, e.status)
                Case 2
                    Conexao.Executar("UPDATE endereco SET loja = @p0, cep = @p1, logradouro = @p2, numero = @p3, complemento = @p4, bairro = @p5, cidade = @p6, uf = @p7, " &
                                     "codcliente = @p8, codfornecedor = @p9, codfuncionario = @p10, status = @p11 WHERE cod = @p12",
                                     e.loja, e.cep, e.logradouro, e.numero, e.complemento, e.bairro, e.cidade, e.uf, e.codCliente, e.codFornecedor, e.codFuncionario, e.status, e.cod)
                Case 3
                    ' Sets status 0 and keeps the row, so DoDono can still return it.
                    Conexao.Executar("UPDATE endereco SET status = 0 WHERE cod = @p0", e.cod)
            End Select
        End Sub

        ''' <summary>
        ''' The newest address whose owner column (codcliente or codfornecedor) holds cod; an empty one
        ''' when there is none.
        ''' </summary>
        Friend Shared Function DoDono(coluna As String, cod As Integer) As Endereco
            ' When no row matches, this default Endereco is returned, so callers never get
            ' Nothing.
            Dim e As New Endereco
            ' coluna is placed in the SQL text as a column name, since parameters carry only
            ' values. Ordering by cod descending with LIMIT 1 picks the highest-numbered address,
            ' and status is not filtered.
            Dim tabela = Conexao.Consultar("SELECT * FROM endereco WHERE " & coluna & " = @p0 ORDER BY cod DESC LIMIT 1", cod)
            If tabela.Rows.Count > 0 Then
                Dim r = tabela.Rows(0)
                e.cod = r("cod")
                e.loja = r("loja")
                ' The listing queries of customers and suppliers pick their CEP by the same
                ' highest-cod rule, so a listed CEP matches the address that Selecionar loads.
                e.cep = r("cep")
                e.logradouro = r("logradouro")
                e.numero = r("numero")
                e.complemento = r("complemento")
                e.bairro = r("bairro")
                e.cidade = r("cidade")
                e.uf = r("uf")
                e.codCliente = r("codcliente")
                e.codFornecedor = r("codfornecedor")
                e.codFuncionario = r("codfuncionario")
                e.status = r("status")
            End If
            Return e
        End Function
    End Class
End Namespace
