-- Schema of fiado.accdb in Access SQL: the tables the program does not create itself.
-- The OleDb stand-in (stubs/OleDb) runs it when the database file is missing.
-- Cliente2, anotar, previsao, item and the column NewMovimento.TipoPagamento are added by the program.

CREATE TABLE Cliente (
    CodCliente COUNTER PRIMARY KEY,
    NomeCliente TEXT(45),
    EnderecoCliente TEXT(45),
    Cidade TEXT(45),
    Estado TEXT(2),
    Cep TEXT(9),
    TelefoneCliente TEXT(35),
    DiaCadastro DATETIME,
    NascimentoCliente DATETIME,
    Comentario TEXT(40),
    Internet TEXT(45)
);

CREATE TABLE NewMovimento (
    IdMovimento COUNTER PRIMARY KEY,
    CodCliente LONG,
    DiaMovimento DATETIME,
    Historico TEXT(50),
    Compra DOUBLE,
    Pagamento DOUBLE
);
