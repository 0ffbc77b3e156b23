/*
 * Interprets a string of hex digits as two-character instructions acting on four double registers
 * and a stack. The first digit of each pair is the opcode. The second digit packs the destination
 * register in its upper two bits and the source register in its lower two. Execute decodes and
 * runs pairs until fewer than two characters remain, then returns R[0]. Opcode 7 runs the user key
 * as nested code with limited rights, keeping R[0] and R[1] on the shared stack and storing the
 * nested result in the destination.
 */
using System;
using System.Collections.Generic;

namespace SPVM
{
    class SPVM
    {
        private struct Instruction
        {
            public byte Operation;
            public byte Destination;
            public byte Source;
        }
        private double[] R = new double[4];
        private Stack<double> MemoryStack = new Stack<double>();
        private int Eip;
        private string Code;
        private string UserKey;
        private bool LimitedRights;
        private Random Rand;
        public SPVM(string Code, string UserKey, Random Rand)
        {
            this.Rand = Rand;
            // R[2] falls in (-1, 1) / 31415 and R[3] in (-10, 10); R[0] and R[1] start at zero.
            R[2] = (Rand.NextDouble() * 2.0 - 1.0) / 31415.0;
            R[3] = (Rand.NextDouble() * 2.0 - 1.0) * 10.0;
            this.Code = Code;
            this.UserKey = UserKey;            
        }
        public SPVM(string Code, string UserKey, double r2, double r3)
        {
            R[2] = r2;
            R[3] = r3;
            this.Code = Code;
            this.UserKey = UserKey;
        }
    
        private Instruction InterpreteInstruction()
        {
            Instruction i = new Instruction();
            // Fewer than two characters left ends the run: with length 3 and Eip 2, 2 > 1 stops,
            // so a trailing odd digit is ignored and empty code stops at once.
            if (Eip > Code.Length - 2)
            {
                i.Operation = 0xFF;
                return i;
            }
            i.Operation = byte.Parse(Code.Substring(Eip, 1), System.Globalization.NumberStyles.HexNumber);
            // A digit of E (14) gives destination 14 >> 2 = 3 and source 14 & 3 = 2.
            i.Destination = (byte)(byte.Parse(Code.Substring(Eip + 1, 1), System.Globalization.NumberStyles.HexNumber) >> 2);
            i.Source = (byte)(byte.Parse(Code.Substring(Eip + 1, 1), System.Globalization.NumberStyles.HexNumber) & 0x3);
            // Nested code may not write R[2] or R[3] and may use only opcodes 0 to 4, so it cannot
            // touch the stack or nest again.
            if(LimitedRights)
                if (i.Destination == 2 || i.Destination == 3 || i.Operation > 4)
                    throw new Exception("Access denied.");
            Eip += 2;
            return i;
        }
        public double Execute()
        {
            while(true)
            {
                Instruction i = InterpreteInstruction();
                if (i.Operation == 0xFF)
                    break;
                switch (i.Operation)
                {
                    case 0x0:
                        R[i.Destination] = R[i.Source];
                        break;
                    case 0x1:
                        R[i.Destination] += R[i.Source];
                        break;
                    case 0x2:
                        R[i.Destination] -= R[i.Source];
                        break;
                    case 0x3:
                        R[i.Destination] *= R[i.Source];
                        break;
                    case 0x4:
                        // Double division by zero yields infinity or NaN rather than throwing.
                        R[i.Destination] /= R[i.Source];
                        break;
                    case 0x5:
                        MemoryStack.Push(R[i.Source]);
                        break;
                    case 0x6:
                        // Popping an empty stack throws InvalidOperationException.
                        R[i.Destination] = MemoryStack.Pop();
                        break;
                    case 0x7:
                        LimitedRights = true;
                        // The caller's code and position are saved so the outer loop resumes after
                        // this instruction once the nested run returns.
                        string OldCode = Code;
                        int OldEip = Eip;
                        Eip = 0;
                        Code = UserKey;
                        MemoryStack.Push(R[0]);
                        MemoryStack.Push(R[1]);
                        // Nested code starts with R[0] and R[1] at zero but reads the caller's
                        // R[2] and R[3].
                        R[0] = R[1] = 0;
                        double Result = Execute();
                        // Pops in reverse push order to restore R[1], then R[0].
                        R[1] = MemoryStack.Pop();
                        R[0] = MemoryStack.Pop();
                        R[i.Destination] = Result;
                        Code = OldCode;
                        Eip = OldEip;
                        LimitedRights = false;
                        break;
                    default:
                        // Opcodes 8 to F reach this case.
                        throw new Exception("Illegal operation.");
                }
            }
            return R[0];
        }
    }
}
