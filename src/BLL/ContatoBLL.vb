Namespace BLL
    ''' <summary>
    ''' Contacts of customers, suppliers and sellers. acao 1 inserts, 2 updates, 3 deactivates.
    ''' </summary>
    Public Class ContatoBLL
        ''' <summary>
        ''' A contact is tied to its owner by whichever of codCliente, codFornecedor and
        ''' codFuncionario it carries. Insert and update both write all ten columns, and the update
        ''' sends cod as the eleventh value for its WHERE.
        ''' </summary>
        Public Sub Salvar(c As Contato)
            Select Case c.acao
                Case 1
                    Conexao.Executar("INSERT INTO contato (loja, representante, email, telefone, celular, fax, codcliente, codfornecedor, codfuncionario, status) " &
                                     "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
                                     c.loja, c.representante, c.email, c.telefone, c.celular, c.fax, c.codCliente, c.codFornecedor, c.codFuncionario, c.status)
                Case 2
                    Conexao.Executar("UPDATE contato SET loja = @p0, representante = @p1, email = @p2, telefone = @p3, celular = @p4, fax = @p5, " &
                                     "codcliente = @p6, codfornecedor = @p7, codfuncionario = @p8, status = @p9 WHERE cod = @p10",
                                     c.loja, c.representante, c.email, c.telefone, c.celular, c.fax, c.codCliente, c.codFornecedor, c.codFuncionario, c.status, c.cod)
                Case 3
                    ' Sets status 0 and keeps the row.
                    Conexao.Executar("UPDATE contato SET status = 0 WHERE cod = @p0", c.cod)
            End Select
        End Sub

        ''' <summary>
        ''' The newest contact whose owner column (codcliente or codfornecedor) holds cod; an empty one
        ''' when there is none.
        ''' </summary>
        Friend Shared Function DoDono(coluna As String, cod As Integer) As Contato
            ' When no row matches, this default Contato is returned, so callers never get Nothing.
            Dim c As New Contato
            ' coluna is spliced into the SQL text because a parameter can carry only a value, not
            ' a column name; the shown callers pass the literals codcliente and codfornecedor.
            ' Ordering by cod descending with LIMIT 1 picks the highest-numbered contact, and
            ' status is not filtered.
            Dim tabela = Conexao.Consultar("SELECT * FROM contato WHERE " & coluna & " = @p0 ORDER BY cod DESC LIMIT 1", cod)
            If tabela.Rows.Count > 0 Then
                Dim r = tabela.Rows(0)
                c.cod = r("cod")
                c.loja = r("loja")
                c.representante = r("representante")
                c.email = r("email")
                c.telefone = r("telefone")
                c.celular = r("celular")
                c.fax = r("fax")
                c.codCliente = r("codcliente")
                c.codFornecedor = r("codfornecedor")
                c.codFuncionario = r("codfuncionario")
                c.status = r("status")
            End If
            Return c
        End Function
    End Class
End Namespace
