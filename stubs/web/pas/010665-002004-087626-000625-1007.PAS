Aviso de exemplo do servidor de teste: esta versão não tem novidades.
