12#Comprar ACME por debajo de 40
