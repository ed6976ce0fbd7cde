-- Tables of the shop's back office and the rows no page can make. Safe to run again.

CREATE TABLE IF NOT EXISTS operador (
    cod serial PRIMARY KEY,
    login varchar(30) NOT NULL UNIQUE,
    senha varchar(30) NOT NULL,
    lembrete varchar(30) NOT NULL DEFAULT ''
);

INSERT INTO operador (cod, login, senha, lembrete) VALUES (1, 'admin', 'admin', '1') ON CONFLICT DO NOTHING;

CREATE TABLE IF NOT EXISTS cliente (
    cod serial PRIMARY KEY,
    tipo varchar(4) NOT NULL DEFAULT 'CPF',
    documento varchar(20) NOT NULL DEFAULT '',
    nome varchar(100) NOT NULL DEFAULT '',
    apelido varchar(100) NOT NULL DEFAULT '',
    nascimento timestamp NOT NULL DEFAULT '1900-01-01',
    status integer NOT NULL DEFAULT 1
);

CREATE TABLE IF NOT EXISTS fornecedor (
    cod serial PRIMARY KEY,
    tipo varchar(4) NOT NULL DEFAULT 'CNPJ',
    documento varchar(20) NOT NULL DEFAULT '',
    razao varchar(100) NOT NULL DEFAULT '',
    fantasia varchar(100) NOT NULL DEFAULT '',
    status integer NOT NULL DEFAULT 1
);

-- Address and contact of a customer, supplier or seller: the code of the other two owners is 0.
CREATE TABLE IF NOT EXISTS endereco (
    cod serial PRIMARY KEY,
    loja integer NOT NULL DEFAULT 0,
    cep integer NOT NULL DEFAULT 0,
    logradouro varchar(100) NOT NULL DEFAULT '',
    numero integer NOT NULL DEFAULT 0,
    complemento varchar(50) NOT NULL DEFAULT '',
    bairro varchar(50) NOT NULL DEFAULT '',
    cidade varchar(50) NOT NULL DEFAULT '',
    uf varchar(2) NOT NULL DEFAULT '',
    codcliente integer NOT NULL DEFAULT 0,
    codfornecedor integer NOT NULL DEFAULT 0,
    codfuncionario integer NOT NULL DEFAULT 0,
    status integer NOT NULL DEFAULT 1
);

CREATE TABLE IF NOT EXISTS contato (
    cod serial PRIMARY KEY,
    loja integer NOT NULL DEFAULT 0,
    representante varchar(100) NOT NULL DEFAULT '',
    email varchar(100) NOT NULL DEFAULT '',
    telefone varchar(20) NOT NULL DEFAULT '0',
    celular varchar(20) NOT NULL DEFAULT '0',
    fax varchar(20) NOT NULL DEFAULT '0',
    codcliente integer NOT NULL DEFAULT 0,
    codfornecedor integer NOT NULL DEFAULT 0,
    codfuncionario integer NOT NULL DEFAULT 0,
    status integer NOT NULL DEFAULT 1
);

CREATE TABLE IF NOT EXISTS cor (
    cod serial PRIMARY KEY,
    nome varchar(30) NOT NULL
);
INSERT INTO cor (cod, nome) VALUES (1, 'Branco'), (2, 'Preto'), (3, 'Azul'), (4, 'Vermelho') ON CONFLICT DO NOTHING;

CREATE TABLE IF NOT EXISTS tamanho (
    cod serial PRIMARY KEY,
    nome varchar(30) NOT NULL
);
INSERT INTO tamanho (cod, nome) VALUES (1, 'P'), (2, 'M'), (3, 'G'), (4, 'GG') ON CONFLICT DO NOTHING;

CREATE TABLE IF NOT EXISTS produto (
    cod serial PRIMARY KEY,
    ref varchar(20) NOT NULL DEFAULT '',
    barras varchar(20) NOT NULL DEFAULT '',
    produto varchar(50) NOT NULL DEFAULT '',
    modelo varchar(100) NOT NULL DEFAULT '',
    unidade varchar(5) NOT NULL DEFAULT 'PC',
    est_minimo numeric(12,2) NOT NULL DEFAULT 0,
    est_atual numeric(12,2) NOT NULL DEFAULT 0,
    est_fisico numeric(12,2) NOT NULL DEFAULT 0,
    codcor integer NOT NULL DEFAULT 0,
    codtamanho integer NOT NULL DEFAULT 0,
    codcomplemento integer NOT NULL DEFAULT 0,
    ferragem integer NOT NULL DEFAULT 0,
    tecido integer NOT NULL DEFAULT 0,
    dt_cadastro timestamp NOT NULL DEFAULT now(),
    dt_atualizacao timestamp NOT NULL DEFAULT now(),
    custo numeric(12,2) NOT NULL DEFAULT 0,
    desconto numeric(12,2) NOT NULL DEFAULT 0,
    ipi numeric(12,2) NOT NULL DEFAULT 0,
    icms numeric(12,2) NOT NULL DEFAULT 0,
    substri numeric(12,2) NOT NULL DEFAULT 0,
    lucro numeric(12,2) NOT NULL DEFAULT 0,
    venda numeric(12,2) NOT NULL DEFAULT 0,
    codfornecedor integer NOT NULL DEFAULT 0,
    status integer NOT NULL DEFAULT 1,
    entrega varchar(20) NOT NULL DEFAULT ''
);

-- Sellers and payment forms: no page registers them.
CREATE TABLE IF NOT EXISTS funcionario (
    cod serial PRIMARY KEY,
    apelido varchar(50) NOT NULL,
    status integer NOT NULL DEFAULT 1
);
INSERT INTO funcionario (cod, apelido) VALUES (1, 'Ana'), (2, 'Bruno') ON CONFLICT DO NOTHING;

CREATE TABLE IF NOT EXISTS forma (
    cod serial PRIMARY KEY,
    nome varchar(50) NOT NULL,
    status integer NOT NULL DEFAULT 1
);
INSERT INTO forma (cod, nome) VALUES (1, 'Dinheiro'), (2, 'Cartão de débito'), (3, 'Cartão de crédito'), (4, 'Cheque') ON CONFLICT DO NOTHING;

CREATE TABLE IF NOT EXISTS pedido (
    cod serial PRIMARY KEY,
    data timestamp NOT NULL,
    loja integer NOT NULL DEFAULT 0,
    obs varchar(200) NOT NULL DEFAULT '',
    codcliente integer NOT NULL,
    codfuncionario integer NOT NULL DEFAULT 0,
    tipo integer NOT NULL DEFAULT 0,
    total numeric(12,2) NOT NULL DEFAULT 0,
    status integer NOT NULL DEFAULT 1
);

-- The cart of each till (caixa, the store code) before an order is saved.
CREATE TABLE IF NOT EXISTS carrinho (
    cod serial PRIMARY KEY,
    data timestamp NOT NULL,
    hora timestamp NOT NULL,
    item integer NOT NULL,
    codproduto integer NOT NULL,
    modelo varchar(200) NOT NULL DEFAULT '',
    venda numeric(12,2) NOT NULL DEFAULT 0,
    qtd integer NOT NULL,
    desconto numeric(12,2) NOT NULL DEFAULT 0,
    total numeric(12,2) NOT NULL DEFAULT 0,
    codfuncionario integer NOT NULL DEFAULT 0,
    caixa integer NOT NULL
);

-- The items of a saved order (codpedido).
CREATE TABLE IF NOT EXISTS movimentacao (
    cod serial PRIMARY KEY,
    data timestamp NOT NULL,
    hora timestamp NOT NULL,
    item integer NOT NULL,
    codproduto integer NOT NULL,
    modelo varchar(200) NOT NULL DEFAULT '',
    venda numeric(12,2) NOT NULL DEFAULT 0,
    desconto numeric(12,2) NOT NULL DEFAULT 0,
    qtd integer NOT NULL,
    total numeric(12,2) NOT NULL DEFAULT 0,
    codfuncionario integer NOT NULL DEFAULT 0,
    codpedido integer NOT NULL,
    caixa integer NOT NULL
);

-- Payments of an order (referencia).
CREATE TABLE IF NOT EXISTS venda (
    cod serial PRIMARY KEY,
    codfuncionario integer NOT NULL DEFAULT 0,
    data timestamp NOT NULL,
    hora timestamp NOT NULL,
    pago numeric(12,2) NOT NULL,
    codforma integer NOT NULL,
    desconto numeric(12,2) NOT NULL DEFAULT 0,
    caixa integer NOT NULL,
    referencia integer NOT NULL,
    troco numeric(12,2) NOT NULL DEFAULT 0
);
