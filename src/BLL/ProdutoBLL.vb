Namespace BLL
    ''' <summary>
    ''' Products. acao 1 inserts, 2 updates, 3 removes.
    ''' </summary>
    Public Class ProdutoBLL
        Private Const Colunas As String = "produto, modelo, unidade, est_minimo, est_atual, est_fisico, codcor, codtamanho, codcomplemento, ferragem, tecido, " &
                                          "dt_cadastro, dt_atualizacao, custo, desconto, ipi, icms, substri, lucro, venda, codfornecedor, status, entrega"

        ''' <summary>
        ''' The LEFT JOINs keep products with no matching colour or size, and COALESCE turns their
        ''' names into empty text. The trailing space lets a WHERE clause be appended directly. Ler
        ''' needs the nomecor and nometamanho aliases, so it works only on rows from this query.
        ''' </summary>
        Private Const Selecao As String = "SELECT p.*, COALESCE(c.nome, '') AS nomecor, COALESCE(t.nome, '') AS nometamanho FROM produto p " &
                                          "LEFT JOIN cor c ON c.cod = p.codcor LEFT JOIN tamanho t ON t.cod = p.codtamanho "

        ''' <summary>
        ''' True when a row was written. A new product takes its reference and barcode from its new code.
        ''' </summary>
        Public Function Salvar(p As Produto) As Boolean
            ' Index order is: 0 to 22 the Colunas values, 23 ref, 24 barras, 25 cod. The update
            ' uses all 26, while the insert text refers only to the first 23.
            Dim valores() As Object = {p.produto, p.modelo, p.unidade, p.est_minimo, p.est_atual, p.est_fisico, p.cor.cod, p.tamanho.cod, p.complemento.cod,
                                       p.ferragem, p.tecido, p.dt_cadastro, p.dt_atualizacao, p.custo, p.desconto, p.ipi, p.icms, p.substri, p.lucro, p.venda,
                                       p.fornecedor.cod, p.status, p.entrega, p.ref, p.barras, p.cod}
            Select Case p.acao
                Case 1
                    ' The CTE draws one value from the cod sequence and uses it three times: as
                    ' cod, as ref in text form, and left-padded with zeros to 13 characters as
                    ' barras. For cod 42 this gives ref 42 and barras 0000000000042. SELECT from
                    ' novo yields one row, so a count above 0 means it was written.
                    Return Conexao.Executar("WITH novo AS (SELECT nextval(pg_get_serial_sequence('produto', 'cod')) AS cod) " &
                                            "INSERT INTO produto (cod, ref, barras, " & Colunas & ") SELECT cod, cod::text, lpad(cod::text, 13, '0'), " &
                                            "@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22 FROM novo",
                                            valores) > 0
                Case 2
                    ' Unlike the insert, the update overwrites ref and barras with the values
                    ' carried in p.
                    Return Conexao.Executar("UPDATE produto SET produto = @p0, modelo = @p1, unidade = @p2, est_minimo = @p3, est_atual = @p4, est_fisico = @p5, " &
                                            "codcor = @p6, codtamanho = @p7, codcomplemento = @p8, ferragem = @p9, tecido = @p10, dt_cadastro = @p11, " &
                                            "dt_atualizacao = @p12, custo = @p13, desconto = @p14, ipi = @p15, icms = @p16, substri = @p17, lucro = @p18, " &
                                            "venda = @p19, codfornecedor = @p20, status = @p21, entrega = @p22, ref = @p23, barras = @p24 WHERE cod = @p25",
                                            valores) > 0
                Case 3
                    ' A hard delete rather than a status change; it is True only when a row with
                    ' that cod existed.
                    Return Conexao.Executar("DELETE FROM produto WHERE cod = @p0", p.cod) > 0
            End Select
            ' Any acao other than 1, 2 or 3 writes nothing and returns False.
            Return False
        End Function

        ''' <summary>
        ''' Products whose barcode, kind and model hold the typed text, with the given status.
        ''' </summary>
        Public Function Consultar(filtro As Produto) As List(Of Produto)
            Dim lista As New List(Of Produto)
            ' The barcode uses case-sensitive LIKE, while kind and model use ILIKE. Blank filters
            ' are sent as empty text and match any non-null value, while status must match
            ' exactly.
            Dim tabela = Conexao.Consultar(Selecao & "WHERE p.barras LIKE '%' || @p0 || '%' AND p.produto ILIKE '%' || @p1 || '%' " &
                                           "AND p.modelo ILIKE '%' || @p2 || '%' AND p.status = @p3 ORDER BY p.cod",
                                           filtro.barras, filtro.produto, filtro.modelo, filtro.status)
            For Each r As DataRow In tabela.Rows
                lista.Add(Ler(r))
            Next
            Return lista
        End Function

        ''' <summary>
        ''' The product, with the names of its colour and size.
        ''' </summary>
        Public Function Selecionar(cod As Integer) As Produto
            Dim tabela = Conexao.Consultar(Selecao & "WHERE p.cod = @p0", cod)
            ' An unknown cod returns an empty Produto.
            If tabela.Rows.Count = 0 Then Return New Produto
            Return Ler(tabela.Rows(0))
        End Function

        ''' <summary>
        ''' Takes qtd off the product's current stock.
        ''' </summary>
        Public Sub AbateEstoque(cod As Integer, qtd As Integer)
            ' The subtraction runs in the database on the stored value, so it does not depend on a
            ' copy read earlier. With est_atual 10 and qtd 3 the row ends at 7. The statement sets
            ' no lower bound, and an unknown cod changes nothing.
            Conexao.Executar("UPDATE produto SET est_atual = est_atual - @p0 WHERE cod = @p1", qtd, cod)
        End Sub

        ''' <summary>
        ''' cor and tamanho get both code and name from the joined aliases; complemento and
        ''' fornecedor get only their codes.
        ''' </summary>
        Private Function Ler(r As DataRow) As Produto
            Dim p As New Produto
            p.cod = r("cod")
            p.ref = r("ref")
            p.barras = r("barras")
            p.produto = r("produto")
            p.modelo = r("modelo")
            p.unidade = r("unidade")
            p.est_minimo = r("est_minimo")
            p.est_atual = r("est_atual")
            p.est_fisico = r("est_fisico")
            p.cor.cod = r("codcor")
            p.cor.nome = r("nomecor")
            p.tamanho.cod = r("codtamanho")
            p.tamanho.nome = r("nometamanho")
            p.complemento.cod = r("codcomplemento")
            p.ferragem = r("ferragem")
            p.tecido = r("tecido")
            p.dt_cadastro = r("dt_cadastro")
            p.dt_atualizacao = r("dt_atualizacao")
            p.custo = r("custo")
            p.desconto = r("desconto")
            p.ipi = r("ipi")
            p.icms = r("icms")
            p.substri = r("substri")
            p.lucro = r("lucro")
            p.venda = r("venda")
            p.fornecedor.cod = r("codfornecedor")
            p.status = r("status")
            p.entrega = r("entrega")
            Return p
        End Function
    End Class
End Namespace
