Namespace BLL
    ''' <summary>
    ''' Suppliers. acao 1 inserts, 2 updates, 3 deactivates.
    ''' </summary>
    Public Class FornecedorBLL
        ''' <summary>
        ''' Holds the code returned by this instance's last insert. It is 0 until Salvar runs with
        ''' acao 1 and is not shared between instances.
        ''' </summary>
        Private _ultimoCodigo As Integer

        Public Sub Salvar(f As Fornecedor)
            Select Case f.acao
                Case 1
                    ' RETURNING cod lets Escalar hand back the new supplier's code from the insert
                    ' itself, without a second query.
                    _ultimoCodigo = Conexao.Escalar("INSERT INTO fornecedor (tipo, documento, razao, fantasia, status) VALUES (@p0, @p1, @p2, @p3, @p4) RETURNING cod",
                                                    f.tipo, f.documento, f.razao, f.fantasia, f.status)
                Case 2
                    Conexao.Executar("UPDATE fornecedor SET tipo = @p0, documento = @p1, razao = @p2, fantasia = @p3, status = @p4 WHERE cod = @p5",
                                     f.tipo, f.documento, f.razao, f.fantasia, f.status, f.cod)
                Case 3
                    ' Deactivation keeps the row, so the supplier stays readable and appears in
                    ' Consultar with status 0.
                    Conexao.Executar("UPDATE fornecedor SET status = 0 WHERE cod = @p0", f.cod)
            End Select
        End Sub

        ''' <summary>
        ''' The code of the supplier this object inserted last, whoever else inserts meanwhile.
        ''' </summary>
        Public Function GetUltimoCodigo() As Integer
            ' Reads the field only; no database call is made.
            Return _ultimoCodigo
        End Function

        ''' <summary>
        ''' Deletes the supplier with its addresses and contacts.
        ''' </summary>
        Public Sub ExcluiFornecedor(cod As Integer)
            ' One command removes contacts, then addresses, then the supplier, so no dependent row
            ' is left with the code of a deleted supplier.
            Conexao.Executar("DELETE FROM contato WHERE codfornecedor = @p0; DELETE FROM endereco WHERE codfornecedor = @p0; DELETE FROM fornecedor WHERE cod = @p0", cod)
        End Sub

        ''' <summary>
        ''' Suppliers whose razão, fantasia and document hold the typed text, with the given status,
        ''' each with its address CEP.
        ''' </summary>
        Public Function Consultar(filtro As Fornecedor) As List(Of Fornecedor)
            Dim lista As New List(Of Fornecedor)
            ' The subquery gives each supplier the CEP of its highest-numbered address, or 0 when
            ' it has none. Blank filters are sent as empty text and match any non-null value. The
            ' document uses case-sensitive LIKE, while razao and fantasia use ILIKE, and status
            ' must match exactly.
            Dim tabela = Conexao.Consultar("SELECT f.*, COALESCE((SELECT e.cep FROM endereco e WHERE e.codfornecedor = f.cod ORDER BY e.cod DESC LIMIT 1), 0) AS cep " &
                                           "FROM fornecedor f WHERE f.razao ILIKE '%' || @p0 || '%' AND f.fantasia ILIKE '%' || @p1 || '%' " &
                                           "AND f.documento LIKE '%' || @p2 || '%' AND f.status = @p3 ORDER BY f.razao",
                                           filtro.razao, filtro.fantasia, filtro.documento, filtro.status)
            For Each r As DataRow In tabela.Rows
                Dim f = Ler(r)
                ' Ler does not read cep, so it is copied here into the empty address, where it is
                ' kept for display.
                f.endereco.cep = r("cep")
                lista.Add(f)
            Next
            Return lista
        End Function

        ''' <summary>
        ''' The supplier with its address and contact.
        ''' </summary>
        Public Function Selecionar(cod As Integer) As Fornecedor
            ' An unknown cod returns this empty Fornecedor, with cod 0.
            Dim f As New Fornecedor
            Dim tabela = Conexao.Consultar("SELECT * FROM fornecedor WHERE cod = @p0", cod)
            If tabela.Rows.Count > 0 Then
                f = Ler(tabela.Rows(0))
                ' The address and contact are loaded through the codfornecedor column and follow
                ' the same highest-cod rule as the listing.
                f.endereco = EnderecoBLL.DoDono("codfornecedor", cod)
                f.contato = ContatoBLL.DoDono("codfornecedor", cod)
            End If
            Return f
        End Function

        ''' <summary>
        ''' Maps only the fornecedor columns and is shared by Consultar and Selecionar; endereco and
        ''' contato keep their defaults.
        ''' </summary>
        Private Function Ler(r As DataRow) As Fornecedor
            Dim f As New Fornecedor
            f.cod = r("cod")
            f.tipo = r("tipo")
            f.documento = r("documento")
            f.razao = r("razao")
            f.fantasia = r("fantasia")
            f.status = r("status")
            Return f
        End Function
    End Class
End Namespace
