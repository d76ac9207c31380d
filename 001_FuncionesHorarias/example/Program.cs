// Prints the local time, as the library gives it.
System.Console.WriteLine(FuncionesHorarias.TimeOfDay.DameHora());
