CREATE TABLE Cliente (
    Codigo INTEGER PRIMARY KEY,
    Nome VARCHAR(50),
    Endereco VARCHAR(50),
    Cidade VARCHAR(50),
    Estado VARCHAR(50),
    Telefone VARCHAR(50),
    Email VARCHAR(100)
);
