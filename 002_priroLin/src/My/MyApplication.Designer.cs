namespace priroLin.My {

        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "8.0.0.0")]
        internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.ApplicationBase {

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public MyApplication() {
            }
        }
    }
