' Namespaces that files import and use nothing from. They only have to exist.

Namespace voyant
End Namespace

Namespace NLP
End Namespace

Namespace logger
End Namespace

Namespace methods
End Namespace

Namespace LAMDA
End Namespace

Namespace NLP_02.NLP
End Namespace

Namespace NLP_02.Utilities
End Namespace

Namespace NLP_04.NLP
End Namespace

Namespace NLP_06.NLP
End Namespace

Namespace NLP_07.NLP
End Namespace

Namespace NLP_08.Code
End Namespace

Namespace MultiDendrograms.features
End Namespace
